' Partial class of the tax report form that builds a VAT summary in the dgvDetails grid and sends
' report requests to the right builder. RefreshAccountingVoucher normalises a statement name,
' shows a tab through Tabdisplay and calls one report routine. VATSUMMARYREPORTGST runs a series
' of aggregate queries over sales, purchase and voucher tables for the dtpfrom–dtpto range. It
' writes labelled rows into a four-column grid and keeps selected sums in local doubles for the
' closing net VAT rows. Both methods write MStrDisplayType, and the dispatcher's value is set
' after the builder returns.
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills dgvDetails from top to bottom, one query per section. The later net rows depend on
    ''' doubles captured while the earlier sections are written, so the sections must keep this
    ''' order.
    ''' </summary>
    Sub VATSUMMARYREPORTGST()
        Try
            ' Roles: 2/3 hold sales amount and VAT, 14/15 purchase amount and VAT, 13/16 voucher
            ' amount and VAT, 5/6 ParentID 3 sales VAT and amount, and 7/8 ParentID 4 purchase VAT
            ' and amount.
            Dim VDbltemp2 As Double
            Dim VDbltemp3 As Double
            Dim VDbltemp5 As Double
            Dim VDbltemp6 As Double
            Dim VDbltemp7 As Double
            Dim VDbltemp8 As Double
            Dim VDbltemp13 As Double
            Dim VDbltemp14 As Double
            Dim VDbltemp15 As Double
            Dim VDbltemp16 As Double
            Dim PStrFromDate As Date
            Dim PStrToDate As Date
            PStrFromDate = dtpfrom.Value
            PStrToDate = dtpto.Value
            ' VB locals already start at 0. Resetting them here keeps a section whose loop reads
            ' no row at zero in the net formulas.
            VDbltemp2 = 0
            VDbltemp14 = 0
            VDbltemp6 = 0
            VDbltemp8 = 0
            VDbltemp13 = 0
            VDbltemp3 = 0
            VDbltemp15 = 0
            VDbltemp16 = 0
            VDbltemp5 = 0
            VDbltemp7 = 0
            ' RefreshAccountingVoucher overwrites this label with the normalised statement name
            ' once this routine returns.
            MStrDisplayType = "Taxable Person Details"
            With dgvDetails
                .Rows.Clear()

                Dim VP1 As New sqlControl
                VP1.Open("Select * from tblCompanyMaster ")
                ' Columns are created only on the first run. Rows.Clear leaves them in place, so
                ' later runs reuse the same four unlabelled columns.
                If .Columns.Count = 0 Then
                    .Columns.Add("Fields1", "Field1")
                    .Columns.Add("Fields2", "Field2")
                    .Columns.Add("Fields3", "Field3")
                    .Columns.Add("Fields4", "Field4")
                    .ColumnHeadersVisible = False
                End If
                ' Every section writes into the last row (.Rows.Count - 1) and then adds a fresh
                ' blank row. The next section puts its label into that blank row, so removing a
                ' Rows.Add shifts every later label onto a filled row.
                .Rows.Add()
                ' Writes one header block per company row. CDate on a null FyEndDate raises an
                ' exception, which ends the report in the Catch below.
                While Not VP1.eof
                    .Item(0, .Rows.Count - 1).Value = "VAT Return Period"
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Return Period"
                    .Item(1, .Rows.Count - 1).Value = Format(PStrFromDate, "dd-MMM-yyyy") + " - " + Format(PStrToDate, "dd-MMM-yyyy")
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Return Due Date"
                    .Item(1, .Rows.Count - 1).Value = ""
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "Tax Year End"
                    .Item(1, .Rows.Count - 1).Value = Format(CDate(VP1("FyEndDate")), "dd-MMM-yyyy")
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT Retrun Period Reference Number"
                    .Rows.Add()
                    VP1.MoveNext()
                End While

                ' Section header row. Its cells hold the column captions in the major currency.
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "VAT on Sales and All Other Outputs"
                .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount(" + DCSApp.MajorCurrency + ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                VP1 = Nothing
                VP1 = New sqlControl
                ' The dates go into the SQL as invariant yyyyMMdd text, whatever the culture. The
                ' from date starts at midnight, and BETWEEN includes both ends.
                VP1.Open("select  round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from sales " &
                          " where  " &
                         " cancelled = 0 and isnull(blnhold,0)=0  and ParentID=1 " &
                         " and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                ' A SUM without GROUP BY returns one row even when nothing matches, and isnull
                ' turns the empty sum into 0. The loop below therefore normally runs once.
                .Rows.Add()


                While Not VP1.eof
                    .Item(0, .Rows.Count - 1).Value = "Total Sales "
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    VP1.MoveNext()
                End While


                VP1 = Nothing
                VP1 = New sqlControl
                ' Exempt value comes from line items with taxper = 0, summed through the invoice
                ' join. Unlike the other sales queries, it filters on neither blnhold nor
                ' ParentID.
                VP1.Open("select  round(Isnull(sum(tblsalesitem.ItaxableAmount),0),2) as billamt , round( isnull(Sum(Taxamount),0),2) as Taxamt  from tblsales inner join tblsalesitem on tblsales.Invid = tblsalesitem.invid   where cancelled = 0 and tblsalesitem.taxper = 0 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")


                ' The label goes into the blank row left by the Total Sales loop, and the amount
                ' below lands in the same row. No Rows.Add follows until the Totals header.
                .Item(0, .Rows.Count - 1).Value = "Exempt supplies"

                While Not VP1.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    VP1.MoveNext()
                End While
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "Totals"
                .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                .Item(2, .Rows.Count - 1).Value = "VAT Amount(" + DCSApp.MajorCurrency + ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                VP1 = Nothing
                VP1 = New sqlControl
                ' Same filter as Total Sales, run again so its amount and VAT can be kept for the
                ' net section.
                VP1.Open("select   round(Isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from sales  " &
                         " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=1 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' ")
                .Rows.Add()


                While Not VP1.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    ' Raw field values are stored through implicit conversion to Double rather
                    ' than through Val.
                    VDbltemp2 = VP1("BillAmt")
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    VDbltemp3 = VP1("taxamount")
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    VP1.MoveNext()
                End While

                ' The label takes the blank row left by the Totals loop, and the next Rows.Add
                ' puts the figures under it.
                .Item(0, .Rows.Count - 1).Value = "Total Purchase "

                .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" + DCSApp.MajorCurrency + ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                VP1 = Nothing
                VP1 = New sqlControl
                VP1.Open("select   round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from Purchase  " &
                        " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=2 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                .Rows.Add()

                While Not VP1.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    VP1.MoveNext()
                End While

                .Item(0, .Rows.Count - 1).Value = "VAT FOR PAYMENT "
                .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" + DCSApp.MajorCurrency + ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                VP1 = Nothing
                VP1 = New sqlControl
                ' Voucher rows are limited to voucher types whose ParentID is 8 and to rows
                ' carrying non-zero VAT. GrossAmt, not Taxable, supplies the amount.
                VP1.Open("select   round(isnull(sum(GrossAmt),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from tblaccVoucher " &
                    " inner join  tblVchType on tblaccVoucher.VchTypeId =tblVchType.VchtypeId  " &
                    " where cancelled = 0  and tblVchType.ParentID=8 and taxAmt <> 0 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")

                .Rows.Add()

                While Not VP1.eof
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    VDbltemp13 = Val(VP1("BillAmt"))
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    ' The VAT figure is read back from the formatted cell text, so it carries the
                    ' FormatAmt rounding to DCSApp.Gdecimal places.
                    VDbltemp16 = Val(.Item(2, .Rows.Count - 1).Value)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    VP1.MoveNext()
                End While

                .Item(0, .Rows.Count - 1).Value = "Totals"

                .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" + DCSApp.MajorCurrency + ")"
                .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                VP1 = Nothing


                VP1 = New sqlControl

                VP1.Open("select   round(isnull(sum(Taxable),0),2) as Billamt ,  round(isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from Purchase  " &
                        " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=2 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' ")
                .Rows.Add()

                While Not VP1.eof
                    ' Each purchase total has the voucher figure from the previous section added
                    ' to it. For example, 1000 purchases plus 200 vouchers shows 1200, while
                    ' VDbltemp14 keeps only the 1000.
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")) + Val(VDbltemp13), DCSApp.Gdecimal)
                    VDbltemp14 = VP1("BillAmt")
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")) + Val(VDbltemp16), DCSApp.Gdecimal)
                    VDbltemp15 = VP1("taxamount")
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)
                    .Rows.Add()
                    VP1.MoveNext()
                End While

                VP1 = Nothing
                VP1 = New sqlControl
                ' These ParentID 3 sales totals are only captured here. The net rows subtract
                ' them, and they are shown later as their own section.
                VP1.Open("select   round(isnull(sum(Taxable),0),2) as Billamt , round( isnull(sum(taxAmt),0),2) as taxamount, 0 as AdjustAmt  from sales  " &
                         " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=3 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If VP1.RecordCount > 0 Then
                    ' The value goes through FormatAmt and back into a Double, so it is rounded to
                    ' DCSApp.Gdecimal places before use.
                    VDbltemp5 = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    VDbltemp6 = FormatAmt(Val(VP1("Billamt")), DCSApp.Gdecimal)
                End If

                VP1 = Nothing
                VP1 = New sqlControl
                ' This query omits round(), so only the FormatAmt step below limits the decimals.
                VP1.Open("select  isnull(sum(Taxable),0) as Billamt ," &
                         " isnull(sum(taxAmt),0) as taxamount, 0 as AdjustAmt  from Purchase  " &
                         " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=4 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If VP1.RecordCount > 0 Then
                    VDbltemp7 = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    VDbltemp8 = FormatAmt(Val(VP1("Billamt")), DCSApp.Gdecimal)
                End If

                .Rows.Add()

                ' Net figures are computed only from the captured doubles, so no query is
                ' repeated.
                .Item(0, .Rows.Count - 1).Value = "Net VAT Due"

                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "Total Value of due tax for the Period"
                ' Column 1 here holds VAT and column 2 holds amount. Example: sales VAT 500 less
                ' ParentID 3 sales VAT 50 gives 450.
                .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VDbltemp3) - Val(VDbltemp5), DCSApp.Gdecimal)
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VDbltemp2) - Val(VDbltemp6), DCSApp.Gdecimal)
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "Total value of recoverable tax for the period"
                ' Purchase VAT less ParentID 4 purchase VAT plus voucher VAT. Example: 300 - 20 +
                ' 40 = 320.
                .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VDbltemp15) - Val(VDbltemp7) + Val(VDbltemp16), DCSApp.Gdecimal)
                .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VDbltemp14) - Val(VDbltemp8), DCSApp.Gdecimal)
                .Rows.Add()
                .Item(0, .Rows.Count - 1).Value = "Payable tax for the period"
                ' Due minus recoverable, using the two rows above. Example: 450 - 320 = 130. A
                ' negative result is shown as is.
                .Item(1, .Rows.Count - 1).Value = FormatAmt((Val(VDbltemp3) - Val(VDbltemp5)) - ((Val(VDbltemp15) - Val(VDbltemp7)) + Val(VDbltemp16)), DCSApp.Gdecimal)
                .Item(2, .Rows.Count - 1).Value = FormatAmt((Val(VDbltemp2) - Val(VDbltemp6)) - (Val(VDbltemp14) - Val(VDbltemp8)), DCSApp.Gdecimal)

                VP1 = Nothing
                VP1 = New sqlControl
                ' Because the aggregate returns a row even with no matching invoices, this section
                ' can appear with zero figures. Two Rows.Add calls leave a gap row before its
                ' header.
                VP1.Open("select  isnull(sum(Taxable),0) as Billamt , isnull(sum(taxAmt),0) as taxamount, 0 as AdjustAmt  from sales  " &
                         " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=3 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If VP1.RecordCount > 0 Then
                    .Rows.Add()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT on Sales Return Inputs"
                    .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                    .Item(2, .Rows.Count - 1).Value = "Recoverable VAT Amount(" + DCSApp.MajorCurrency + ")"
                    .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)
                End If

                VP1 = Nothing
                VP1 = New sqlControl
                ' Repeats the ParentID 4 purchase query from above, this time to show its figures.
                ' The VAT column caption differs from the sales-return section's.
                VP1.Open("select  isnull(sum(Taxable),0) as Billamt , isnull(sum(taxAmt),0) as taxamount, 0 as AdjustAmt  from Purchase  " &
                         " where cancelled = 0 and isnull(blnhold,0)=0  and ParentID=4 and invdate between '" & PStrFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' and '" & PStrToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'")
                If VP1.RecordCount > 0 Then
                    .Rows.Add()
                    .Rows.Add()
                    .Item(0, .Rows.Count - 1).Value = "VAT on Purchase Return Outputs"
                    .Item(1, .Rows.Count - 1).Value = "Amount (" + DCSApp.MajorCurrency + ")"
                    .Item(2, .Rows.Count - 1).Value = "VAT Amount(" + DCSApp.MajorCurrency + ")"
                    .Item(3, .Rows.Count - 1).Value = "Adjustment (" + DCSApp.MajorCurrency + ")"
                    .Rows.Add()
                    .Item(1, .Rows.Count - 1).Value = FormatAmt(Val(VP1("BillAmt")), DCSApp.Gdecimal)
                    .Item(2, .Rows.Count - 1).Value = FormatAmt(Val(VP1("taxamount")), DCSApp.Gdecimal)
                    .Item(3, .Rows.Count - 1).Value = FormatAmt(Val(VP1("AdjustAmt")), DCSApp.Gdecimal)

                End If




            End With
        Catch ex As Exception
            ' Any failure shows only the message. Rows written before the failure stay in the
            ' grid.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Dispatches a report by name. The grid is disabled and the cursor is changed while the
    ''' builder runs, and both are restored afterwards.
    ''' </summary>
    Public Sub RefreshAccountingVoucher(ByVal StatementName As String)
        ' DoEvents lets the disabled grid and the new cursor paint before the long-running report
        ' work starts.
        dgvSettings.Enabled = False : Application.DoEvents() : Me.Cursor = Cursors.AppStarting
        ' The module type is passed only to the TaxSplit builders. Any index other than 1 or 2,
        ' including -1 for no selection, leaves SALES.
        Dim mstrModuleType As String = "SALES"
        If cboTableName.SelectedIndex = 0 Then
            mstrModuleType = "SALES"
        ElseIf cboTableName.SelectedIndex = 1 Then
            mstrModuleType = "PURCHASE"
        ElseIf cboTableName.SelectedIndex = 2 Then
            mstrModuleType = "STOCKJOURNAL"
        End If
        ' Upper-casing and removing spaces lets "Vat Summary Report" and "VATSUMMARYREPORT" match
        ' the same case. An unmatched name runs no builder.
        Select Case StatementName.ToUpper().Replace(" ", "")
            Case "VATREPORT"
                Tabdisplay(1)
                ' When CountryID is 5, BAHRAINVATREPORTGST replaces the standard VAT report. Both
                ' builders use tab 1.
                If DCSApp.CountryID = 5 Then
                    BAHRAINVATREPORTGST()
                Else
                    VATREPORTGST()
                End If
            Case "VATSUMMARYREPORT"
                Tabdisplay(1)
                VATSUMMARYREPORTGST()
            Case "GSTR1REPORT"
                Tabdisplay(2)
                GST1Return()
            Case "GSTR2REPORT"
                Tabdisplay(3)
                GSTR2REPORT()
            Case "GSTR3BREPORT"
                Tabdisplay(4)
                GSTRB3RETURN()
            ' The literals are upper-cased so they compare equal to the normalised key.
            Case "TaxSplitHSN".ToUpper()
                Tabdisplay(5)
                FillTaxSplitStatement(mstrModuleType)
            Case "TaxSplitSummaryHSN".ToUpper()
                Tabdisplay(6)
                FillTaxSplitStatementSummary(mstrModuleType)
            Case "TaxSplitSummary".ToUpper()
                Tabdisplay(6)
                FillTaxSplitNormal(mstrModuleType)
            Case "TaxSplitDetail".ToUpper()
                Tabdisplay(6)
                FillTaxSplitNormalDetail(mstrModuleType)
        End Select
        ' Set after the builder returns, so it replaces any value the builder assigned, such as
        ' the label set by VATSUMMARYREPORTGST.
        MStrDisplayType = StatementName.ToUpper().Replace(" ", "")
        Me.Cursor = Cursors.Default
        dgvSettings.Enabled = True : Application.DoEvents()
    End Sub
End Class
