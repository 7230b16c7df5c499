' Builds a day-by-day GST split report in the dgvTax grid for sales, purchase or stock-journal
' vouchers. FillTaxSplitNormal first lays out fixed columns, plus five columns for every distinct
' positive tax rate in the item table. It then reads one summary row per day and voucher grouping
' from the header table. For each summary row, a second query sums that group's items by rate, and
' each rate is matched to its columns by parsing their header text. A first row gathers running
' totals while rows are filled; at the end those totals are copied into a styled last row and the
' first row is removed.
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MasterType picks the header table and its item table. The grid is rebuilt from scratch on
    ''' each call, and on any exception its rows are cleared and the message is shown.
    ''' </summary>
    Private Function FillTaxSplitNormal(ByVal MasterType As String)
        Dim Con As New sqlControl

        Try

            Dim SCOn As String, mSon As String, vchtypeOn As String, cc As String

            ' The match ignores case, so "sales" and "Sales" both select the sales tables.
            Select Case MasterType.ToUpper
                Case "SALES"
                    SCOn = "tblSales"
                    mSon = "tblSalesItem"

                Case "PURCHASE"
                    SCOn = "tblPurchase"
                    mSon = "tblPurchaseItem"

                Case "STOCKJOURNAL"
                    SCOn = "tblStockJournal"
                    mSon = "tblStockJournalItem"
            End Select
            ' Columns are added in a fixed order because later code addresses them by index:
            ' Taxable is 8, FloodCessTot 14, HSNCODE 15 and Taxable-0 16.
            dgvTax.Columns.Clear()
            dgvTax.Columns.Add("InvID", "INVID")
            dgvTax.Columns("InvID").Visible = False
            dgvTax.Columns.Add("InvNo", "InvNo")
            dgvTax.Columns.Add("INvDate", "INvDate")
            dgvTax.Columns.Add("GSTType", "GSTType")
            dgvTax.Columns.Add("Party", "Party")
            dgvTax.Columns.Add("PartyGSTIN", "PartyGSTIN")
            dgvTax.Columns.Add("BillType", "BillType")
            dgvTax.Columns.Add("StateID", "StateID")

            dgvTax.Columns.Add("Taxable", "Taxable")
            dgvTax.Columns.Add("NonTaxable", "NonTaxable")
            dgvTax.Columns.Add("TaxAmt", "TaxAmt")

            dgvTax.Columns.Add("CGSTTotal", "CGSTTotal")
            dgvTax.Columns.Add("SGSTTotal", "SGSTTotal")
            dgvTax.Columns.Add("IGSTTotal", "IGSTTotal")
            dgvTax.Columns.Add("FloodCessTot", "FloodCessTot")

            ' The grouped query below returns only placeholders for Party and PartyGSTIN, and
            ' these three stay out of view.
            dgvTax.Columns("Party").Visible = False
            dgvTax.Columns("PartyGSTIN").Visible = False
            dgvTax.Columns("BillType").Visible = False
            dgvTax.Columns.Add("HSNCODE", "HSNCODE")
            ' Taxable-0 holds non-taxable item amounts. It is the only zero-rate column because
            ' the rate query below skips a TaxPer of 0.
            dgvTax.Columns.Add("Taxable-" & 0, "Taxable-" & 0)
            Con.Open("SELECT Distinct TaxPer    FROM " & mSon & " WHERE TaxPer>0 Order by TaxPer")
            ' X counts how many columns the split loop scans past index 16. It starts at 2 and
            ' adds 5 per rate, so rates 5 and 12 give X = 12 and the loop covers indices 16 to 27:
            ' Taxable-0, the ten rate columns and BillAmt.
            Dim X As Integer = 2
            While Not Con.eof
                dgvTax.Columns.Add("Taxable-" & Con("taxPer"), "Taxable-" & Con("taxPer"))
                dgvTax.Columns.Add("Tax-" & Con("taxPer"), "Tax-" & Con("taxPer"))
                ' CGST and SGST headers show half the rate, so rate 12 gives the header
                ' "CGSTTax-6". The split loop doubles this back when matching.
                dgvTax.Columns.Add("CGSTTax-" & Con("taxPer"), "CGSTTax-" & CDbl(Con("taxPer")) / 2)
                dgvTax.Columns.Add("SGSTTax-" & Con("taxPer"), "SGSTTax-" & CDbl(Con("taxPer")) / 2)
                dgvTax.Columns.Add("IGSTTax-" & Con("taxPer"), "IGSTTax-" & Con("taxPer"))
                X += 5
                Con.MoveNext()
            End While

            ' BillAmt is added last, so it sits at index X + 15 inside the split loop range. The
            ' loop ignores it because its header has no hyphen.
            dgvTax.Columns.Add("BillAmt", "BillAmt")
            ' The checked voucher types are read only while the list is visible; otherwise the Tag
            ' keeps its earlier value.
            If LstVchtype.Visible Then LstVchtype.Tag = LstVchtype.GetCheckedItemdata
            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata
            ' With no voucher type chosen, no filter is added and all voucher types are mixed
            ' together. The user is warned, but the report still runs.
            If LstVchtype.Tag <> "" Then
                vchtypeOn = " and vchtypeId in ( " & LstVchtype.Tag & ")"
            Else
                NotifyIcon("YOu are mixing Vouchers", "Please select Vouchertypes for correct Results", 5000)
            End If
            ' The cost-centre filter is optional; when nothing is checked, every cost centre is
            ' included.
            If LstCostCentre.Tag <> "" Then cc = " and CCID in ( " & LstCostCentre.Tag & ")"
            ' Groups non-cancelled, non-held vouchers by day, voucher type, cost centre, prefix,
            ' GST type, bill type, tax type and state, and sums the header amounts. InvNo shows
            ' each group's number range: prefix "S" with numbers 101 to 140 becomes "S101<->S140".
            ' The date range sits in HAVING, which works because InvDate is a grouping column.
            Con.Open("Select  '' AS INvID,Prefix, vchtypeID, CCID, Taxtype, Prefix + cast(Min(AutoNum) as varchar) + '<->' + Prefix + cast(Max(AutoNum) as varchar)  AS InvNo , '' AS AutoNum, InvDate, GSTType, '' AS party, 'NA' AS PartyGSTIN, BillType, StateID, " & _
                     "SUM(Taxable) AS Taxable, SUM(NonTaxable) AS NonTaxable, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, " & _
                     "SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal,sum(FloodCessTot)  as FloodCessTot,SUM(BillAmt) AS BillAmt " & _
                     "FROM " & SCOn & " as tblSales " & _
                     "WHERE (Cancelled = 0) And (blnHold = 0) " & vchtypeOn & cc & " " & _
                     "GROUP BY vchtypeID,CCID,InvDate, GSTType, BillType,Taxtype ,StateID,Prefix " & _
                     "HAVING        invdate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by InvDate ")
            frmProgress.Show()
            ' The extra 100 keeps the one-per-row increments below the maximum.
            frmProgress.prg.Maximum = Con.RecordCount + 100
            frmProgress.prg.Value = 0


            ' This first row is the running-totals row; every amount written below is also added
            ' into row 0.
            dgvTax.Rows.Add()
            While Not Con.eof
                frmProgress.changeprgValue(frmProgress.prg.Value + 1)
                frmProgress.lblStatus.Text = "Loading... " & Con("INvDate") & " " & Con("INvNo")
                ' Lets the progress form repaint while the loop runs.
                Application.DoEvents()
                ' These values are read up front to build the item query; the string ones have
                ' their quotes doubled there.
                Dim vBillType As String = Con("BillType"), vGstType As String = Con("GstTYpe"), vStateID As Integer = Val(Con("stateID"))
                dgvTax.Rows.Add()

                dgvTax("InvID", dgvTax.Rows.Count - 1).Value = Con("InvID")
                dgvTax("InvNo", dgvTax.Rows.Count - 1).Value = Con("INvNo")
                dgvTax("INvDate", dgvTax.Rows.Count - 1).Value = Con("INvDate")
                dgvTax("GSTType", dgvTax.Rows.Count - 1).Value = Con("GSTType")
                dgvTax("Party", dgvTax.Rows.Count - 1).Value = Con("Party")
                dgvTax("PartyGSTIN", dgvTax.Rows.Count - 1).Value = Con("PartyGSTIN")
                dgvTax("BillType", dgvTax.Rows.Count - 1).Value = Con("BillType")
                dgvTax("StateID", dgvTax.Rows.Count - 1).Value = Con("StateID")
                dgvTax("Taxable", dgvTax.Rows.Count - 1).Value = Con("Taxable")
                ' Row 0 accumulates by taking Val of its previous formatted value, adding this
                ' record's amount and formatting the sum with DCSApp.GBizAmt.
                dgvTax("Taxable", 0).Value = Format(Val(dgvTax("Taxable", 0).Value) + Val(Con("Taxable")), DCSApp.GBizAmt)
                dgvTax("NonTaxable", dgvTax.Rows.Count - 1).Value = Con("NonTaxable")
                dgvTax("NonTaxable", 0).Value = Format(Val(dgvTax("NonTaxable", 0).Value) + Val(Con("NonTaxable")), DCSApp.GBizAmt)
                dgvTax("TaxAmt", dgvTax.Rows.Count - 1).Value = Con("TaxAmt")
                dgvTax("TaxAmt", 0).Value = Format(Val(dgvTax("TaxAmt", 0).Value) + Val(Con("TaxAmt")), DCSApp.GBizAmt)

                dgvTax("CGSTTotal", dgvTax.Rows.Count - 1).Value = Con("CGSTTotal")
                dgvTax("CGSTTotal", 0).Value = Format(Val(dgvTax("CGSTTotal", 0).Value) + Val(Con("CGSTTotal")), DCSApp.GBizAmt)
                dgvTax("SGSTTotal", dgvTax.Rows.Count - 1).Value = Con("SGSTTotal")
                dgvTax("SGSTTotal", 0).Value = Format(Val(dgvTax("SGSTTotal", 0).Value) + Val(Con("SGSTTotal")), DCSApp.GBizAmt)
                dgvTax("IGSTTotal", dgvTax.Rows.Count - 1).Value = Con("IGSTTotal")
                dgvTax("IGSTTotal", 0).Value = Format(Val(dgvTax("IGSTTotal", 0).Value) + Val(Con("IGSTTotal")), DCSApp.GBizAmt)
                ' FloodCessTot is formatted on the detail row as well, unlike the other totals,
                ' which are copied as returned.
                dgvTax("FloodCessTot", dgvTax.Rows.Count - 1).Value = Format(Val(Con("FloodCessTot")), DCSApp.GBizAmt)
                dgvTax("FloodCessTot", 0).Value = Format(Val(dgvTax("FloodCessTot", 0).Value) + Val(Con("FloodCessTot")), DCSApp.GBizAmt)

                dgvTax("BillAmt", dgvTax.Rows.Count - 1).Value = Con("BillAmt")
                dgvTax("BillAmt", 0).Value = Format(Val(dgvTax("BillAmt", 0).Value) + Val(Con("BillAmt")), DCSApp.GBizAmt)

                Dim WS As New WindowStyles
                Dim ri As Integer = dgvTax.Rows.Count - 1
                ' A second connection is used because Con must stay positioned on the current
                ' summary row.
                Dim CmP As New sqlControl
                Dim vTaxPer As Double = 0
                ' For each summary row this splits its items by rate. It matches on the same
                ' prefix, GST type, state, bill type, day, voucher type, cost centre and tax type.
                CmP.Open("SELECT  TOP (100) PERCENT  tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, tblSalesItem.CGSTTaxPer, SUM(tblSalesItem.CGSTTaxAmt) " & _
                                               "AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer, SUM(tblSalesItem.SGSTTaxAmt) AS SGSTTaxAmt, tblSalesItem.IGSTTaxPer, SUM(tblSalesItem.IGSTTaxAmt) " & _
                                               "AS IGSTTaxAmt, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount,  SUM(tblSalesItem.InonTaxableAmount) AS InonTaxableAmount " & _
                                               " FROM  " & mSon & "  AS tblSalesItem INNER JOIN tblHSNCode INNER JOIN tblItemMaster ON tblHSNCode.HSNID = tblItemMaster.HSNID ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN " & _
                                               " " & SCOn & " as tblSales ON tblSalesItem.InvID = tblSales.InvId " & _
                                               " WHERE (Cancelled = 0) And (blnHold = 0) and prefix='" & Replace(Con("Prefix"), "'", "''") & "' and GSttype='" & Replace(vGstType, "'", "''") & "' and StateID=" & vStateID & " and BillTYpe='" & Replace(vBillType, "'", "''") & "' and (tblSales.invdate= '" & Format(CDate(Con("InvDate")), "dd/MMM/yyyy") & "') and tblSales.VchtypeID=" & Val(Con("vchtypeID")) & " and tblSales.CCID=" & Val(Con("CCID")) & " and isnull(tblSales.TaxType,'')='" & Replace(Con("Taxtype") & "", "'", "''") & "' " & vchtypeOn & cc & " " & _
                                               "GROUP BY  CCID,VchtypeID,tblSalesItem.TaxPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer ORDER BY tblSalesItem.TaxPer")
                While Not CmP.eof
                    ' Items are not grouped by HSN, so each summary row gets a single placeholder
                    ' label.
                    dgvTax("HSNCODE", dgvTax.Rows.Count - 1).Value = "ALL HSNCODES"
                    ' Only headers of the form name-rate take part; the value after the hyphen is
                    ' the rate shown in the header.
                    For ci As Integer = 16 To X + 15
                        Dim v() As String = Split(dgvTax.Columns(ci).HeaderText, "-")
                        If UBound(v) > 0 Then
                            vTaxPer = Val(v(1))
                            Select Case v(0).ToUpper
                                ' Undoes the halving in the CGST/SGST headers so they compare
                                ' against the full item rate.
                                Case "CGSTTAXABLE", "CGSTTAX", "SGSTTAXABLE", "SGSTTAX" : vTaxPer = vTaxPer * 2
                            End Select

                            ' Each item-rate row fills only the columns whose rate matches. For
                            ' example, TaxPer 12 fills Taxable-12, Tax-12, CGSTTax-6, SGSTTax-6
                            ' and IGSTTax-12.
                            If vTaxPer = Val(CmP("TaxPer")) Then
                                Select Case v(0).ToUpper
                                    Case "TAXABLE"
                                        ' At zero rate, the Taxable-0 column receives the
                                        ' non-taxable item amount instead of the taxable one.
                                        If vTaxPer = 0 Then
                                            dgvTax(ci, dgvTax.Rows.Count - 1).Value = Format(Val(CmP("InonTaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax(ci, 0).Value = Format(Val(dgvTax(ci, 0).Value) + Val(CmP("InonTaxableAmount")), DCSApp.GBizAmt)
                                        Else
                                            dgvTax(ci, dgvTax.Rows.Count - 1).Value = Format(Val(CmP("ITaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax(ci, 0).Value = Format(Val(dgvTax(ci, 0).Value) + Val(CmP("ITaxableAmount")), DCSApp.GBizAmt)
                                        End If

                                    Case "TAX"
                                        dgvTax(ci, dgvTax.Rows.Count - 1).Value = Format(Val(CmP("TaxAmount")), DCSApp.GBizAmt)
                                        dgvTax(ci, 0).Value = Format(Val(dgvTax(ci, 0).Value) + Val(CmP("TaxAmount")), DCSApp.GBizAmt)
                                    Case "CGSTTAX"
                                        ' The detail cell is set only when the item row carries a
                                        ' CGST rate, so an IGST-only group leaves it empty. The
                                        ' total in row 0 adds the amount either way.
                                        If Val(CmP("CGSTTaxPer")) > 0 Then dgvTax(ci, dgvTax.Rows.Count - 1).Value = Format(Val(CmP("CGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(ci, 0).Value = Format(Val(dgvTax(ci, 0).Value) + Val(CmP("CGSTTaxAmt")), DCSApp.GBizAmt)

                                    Case "SGSTTAX"
                                        If Val(CmP("SGSTTaxPer")) > 0 Then dgvTax(ci, dgvTax.Rows.Count - 1).Value = Format(Val(CmP("SGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(ci, 0).Value = Format(Val(dgvTax(ci, 0).Value) + Val(CmP("SGSTTaxAmt")), DCSApp.GBizAmt)


                                    Case "IGSTTAX"
                                        If Val(CmP("IGSTTaxPer")) > 0 Then dgvTax(ci, dgvTax.Rows.Count - 1).Value = Format(Val(CmP("IGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(ci, 0).Value = Format(Val(dgvTax(ci, 0).Value) + Val(CmP("IGSTTaxAmt")), DCSApp.GBizAmt)

                                End Select
                            End If
                        End If
                    Next
                    CmP.MoveNext()
                End While
                Con.MoveNext()
            End While
            ' Adds one blank spacer row, then the grand-total row.
            dgvTax.Rows.Add()
            dgvTax.Rows.Add()
            ' Copies totals from column 8 (Taxable) onward; the descriptive columns stay blank on
            ' the totals row.
            For ci As Integer = 8 To dgvTax.Columns.Count - 1
                dgvTax(ci, dgvTax.Rows.Count - 1).Value = dgvTax(ci, 0).Value
            Next

            StyleGridRow(dgvTax, dgvTax.Rows.Count - 1, 2)
            ' Removing the accumulator row shifts every row up by one. It has to come after the
            ' copy above, which reads row 0.
            dgvTax.Rows.RemoveAt(0)
            dgvTax.Columns(0).Visible = False
            dgvTax.Columns(1).Visible = True

            frmProgress.Close()
        Catch ex As Exception
            ' Closing the progress form and clearing the rows means no partial report is left in
            ' the grid on failure.
            frmProgress.Close()
            dgvTax.Rows.Clear()
            MsgBox(ex.Message)
        End Try
    End Function
End Class
