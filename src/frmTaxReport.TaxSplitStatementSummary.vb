' Builds a tax split summary grid for sales, purchase or stock journal records. Invoices in the
' chosen date range are grouped by cost centre, voucher type, date, GST type, bill type, tax type,
' state and prefix. Each group becomes one summary row, followed by one row per HSN code and tax
' rate combination. The grid's columns are rebuilt on each call, with a set of taxable, tax, CGST,
' SGST and IGST columns for every distinct positive tax rate in the item table. Row 0 acts as a
' running grand total while rows are added; at the end it is copied into a styled total row at the
' bottom and then removed.
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

#Region "Tax Split Statement - Sales & purchase & JV"

    ''' <summary>
    ''' MasterType picks the header and item tables without regard to case. Earlier rows and columns
    ''' are discarded and the whole grid is rebuilt from scratch.
    ''' </summary>
    Private Function FillTaxSplitStatementSummary(ByVal MasterType As String)
        Dim SQL2 As New sqlControl
        Dim TblMaster As String
        Dim tblDetail As String
        Dim Cond1 As String
        Dim Cond2 As String
        Try


            Select Case MasterType.ToUpper
                Case "SALES"
                    TblMaster = "tblSales"
                    tblDetail = "tblSalesItem"
                Case "PURCHASE"
                    TblMaster = "tblPurchase"
                    tblDetail = "tblPurchaseItem"
                Case "STOCKJOURNAL"
                    TblMaster = "tblStockJournal"
                    tblDetail = "tblStockJournalItem"
            End Select

            ' Columns are rebuilt every time because the set of per-rate columns depends on which
            ' tax rates exist in the item table. The 16 fixed columns end with HSNCODE at index
            ' 15, which later code writes to by index; the rate columns start at index 16.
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
            dgvTax.Columns.Add("HSNCODE", "HSNCODE")



            ' Column 16 holds zero-rated amounts. Its header parses to rate 0, so it matches item
            ' lines with TaxPer 0, which the distinct-rate query below leaves out.
            dgvTax.Columns.Add("Taxable-" & 0, "Taxable-" & 0)

            ' Each distinct positive rate adds five columns. Column names carry the full rate, but
            ' the CGST and SGST header texts carry half of it. For example, TaxPer 18 gives the
            ' headers "CGSTTax-9" and "SGSTTax-9", while IGST keeps "IGSTTax-18".
            SQL2.Open("SELECT Distinct TaxPer    FROM " & tblDetail & " WHERE TaxPer>0 Order by TaxPer")
            ' cntTax ends as 2 plus 5 per rate, so the column loop below runs from 16 to 15 +
            ' cntTax. That range covers Taxable-0, every rate column and BillAmt. With two rates
            ' it runs from 16 to 27, and 27 is BillAmt.
            Dim cntTax As Integer = 2

            Do While Not SQL2.eof
                dgvTax.Columns.Add("Taxable-" & SQL2("taxPer"), "Taxable-" & SQL2("taxPer"))
                dgvTax.Columns.Add("Tax-" & SQL2("taxPer"), "Tax-" & SQL2("taxPer"))
                dgvTax.Columns.Add("CGSTTax-" & SQL2("taxPer"), "CGSTTax-" & SQL2("taxPer") / 2)
                dgvTax.Columns.Add("SGSTTax-" & SQL2("taxPer"), "SGSTTax-" & SQL2("taxPer") / 2)
                dgvTax.Columns.Add("IGSTTax-" & SQL2("taxPer"), "IGSTTax-" & SQL2("taxPer"))
                cntTax = cntTax + 5
                SQL2.MoveNext()
            Loop
            dgvTax.Columns.Add("BillAmt", "BillAmt")
            ' The checked item data of each list is kept in its Tag and turned into an IN filter;
            ' an empty Tag adds no filter. The voucher-type Tag is refreshed only while that list
            ' is visible.
            If LstVchtype.Visible = True Then LstVchtype.Tag = LstVchtype.GetCheckedItemdata()
            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata()
            If LstVchtype.Tag <> "" Then Cond1 = " and vchtypeId in ( " & LstVchtype.Tag & ")"
            If LstCostCentre.Tag <> "" Then Cond2 = " and CCID in ( " & LstCostCentre.Tag & ")"

            ' InvNo shows the number range of each group; for example, prefix "S" with AutoNum 101
            ' to 120 gives "S101<->S120". The date range and the optional voucher-type and
            ' cost-centre filters sit in the HAVING clause. They can filter there because invdate,
            ' vchtypeId and CCID are all grouping columns.
            SQL2.Open("Select  '' AS INvID, Prefix + cast(Min(AutoNum) as varchar) + '<->' + Prefix + cast(Max(AutoNum) as varchar)  AS InvNo, '' AS AutoNum, InvDate, GSTType, '' AS party, 'NA' AS PartyGSTIN, BillType, StateID, SUM(Taxable) AS Taxable, SUM(NonTaxable) AS NonTaxable, SUM(TaxAmt) AS TaxAmt, SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal,Sum(FloodCessTot) as FloodCessTot, SUM(BillAmt) AS BillAmt, CCID, VchTYpeID AS VchTypeID, Prefix, Taxtype AS TaxType FROM " & TblMaster & " as tblSales WHERE(Cancelled = 0) And (blnHold = 0) GROUP BY CCID,VchTYpeID,InvDate, GSTType, BillType,Taxtype ,StateID,prefix HAVING        invdate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "'" & Cond1 & Cond2 & " Order by InvDate ")
            frmProgress.Show()
            frmProgress.prg.Maximum = SQL2.RecordCount + 100
            frmProgress.prg.Value = 0
            ' This first blank row is the grand-total accumulator. Every amount written to a group
            ' row or an HSN row is also added to row 0.
            dgvTax.Rows.Add()
            Do While Not SQL2.eof
                ' DoEvents lets the progress form repaint while this loop runs.
                frmProgress.changeprgValue(frmProgress.prg.Value + 1)
                frmProgress.lblStatus.Text = "Loading... " & SQL2("INvDate") & " " & SQL2("INvNo")
                Application.DoEvents()
                Dim BillType As String = SQL2("BillType")
                Dim GstTYpe As String = SQL2("GstTYpe")
                Dim StateID As Integer = Val(SQL2("stateID"))
                dgvTax.Rows.Add()
                dgvTax("InvID", dgvTax.Rows.Count - 1).Value = SQL2("InvID")
                dgvTax("InvNo", dgvTax.Rows.Count - 1).Value = SQL2("INvNo")
                dgvTax("INvDate", dgvTax.Rows.Count - 1).Value = SQL2("INvDate")
                dgvTax("GSTType", dgvTax.Rows.Count - 1).Value = SQL2("GSTType")
                dgvTax("Party", dgvTax.Rows.Count - 1).Value = SQL2("Party")
                dgvTax("PartyGSTIN", dgvTax.Rows.Count - 1).Value = SQL2("PartyGSTIN")
                dgvTax("BillType", dgvTax.Rows.Count - 1).Value = SQL2("BillType")
                dgvTax("StateID", dgvTax.Rows.Count - 1).Value = SQL2("StateID")
                ' Each group row takes the summed header amounts as they come from the query and
                ' adds them to row 0 in the application's amount format.
                dgvTax("Taxable", dgvTax.Rows.Count - 1).Value = SQL2("Taxable")
                dgvTax("Taxable", 0).Value = Format(Val(dgvTax("Taxable", 0).Value) + Val(SQL2("Taxable")), DCSApp.GBizAmt)
                dgvTax("NonTaxable", dgvTax.Rows.Count - 1).Value = SQL2("NonTaxable")
                dgvTax("NonTaxable", 0).Value = Format(Val(dgvTax("NonTaxable", 0).Value) + Val(SQL2("NonTaxable")), DCSApp.GBizAmt)
                dgvTax("TaxAmt", dgvTax.Rows.Count - 1).Value = SQL2("TaxAmt")
                dgvTax("TaxAmt", 0).Value = Format(Val(dgvTax("TaxAmt", 0).Value) + Val(SQL2("TaxAmt")), DCSApp.GBizAmt)
                dgvTax("CGSTTotal", dgvTax.Rows.Count - 1).Value = SQL2("CGSTTotal")
                dgvTax("CGSTTotal", 0).Value = Format(Val(dgvTax("CGSTTotal", 0).Value) + Val(SQL2("CGSTTotal")), DCSApp.GBizAmt)
                dgvTax("SGSTTotal", dgvTax.Rows.Count - 1).Value = SQL2("SGSTTotal")
                dgvTax("SGSTTotal", 0).Value = Format(Val(dgvTax("SGSTTotal", 0).Value) + Val(SQL2("SGSTTotal")), DCSApp.GBizAmt)
                dgvTax("IGSTTotal", dgvTax.Rows.Count - 1).Value = SQL2("IGSTTotal")
                dgvTax("IGSTTotal", 0).Value = Format(Val(dgvTax("IGSTTotal", 0).Value) + Val(SQL2("IGSTTotal")), DCSApp.GBizAmt)

                dgvTax("FloodCessTot", dgvTax.Rows.Count - 1).Value = Format(Val(SQL2("FloodCessTot")), DCSApp.GBizAmt)
                dgvTax("FloodCessTot", 0).Value = Format(Val(dgvTax("FloodCessTot", 0).Value) + Val(SQL2("FloodCessTot")), DCSApp.GBizAmt)
                dgvTax("BillAmt", dgvTax.Rows.Count - 1).Value = SQL2("BillAmt")
                dgvTax("BillAmt", 0).Value = Format(Val(dgvTax("BillAmt", 0).Value) + Val(SQL2("BillAmt")), DCSApp.GBizAmt)

                Dim sty As New WindowStyles
                StyleGridRow(dgvTax, dgvTax.Rows.Count - 1, StyleType.Summary)

                ' EN remembers this group's summary row so that the HSN rows added below can roll
                ' their per-rate amounts up into it.
                Dim EN As Integer = dgvTax.Rows.Count - 1


                Dim SQL3 As New sqlControl
                Dim rate As Double = 0
                ' Reloads the item lines that belong to exactly this group by repeating all of its
                ' keys; prefix and tax type are compared with nulls treated as empty. The lines
                ' are then summed per HSN code and rate combination. Quotes in text keys are
                ' doubled before they are placed in the SQL.
                SQL3.Open("SELECT  TOP (100) PERCENT tblHSNCode.HSNCODE, tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, tblSalesItem.CGSTTaxPer, SUM(tblSalesItem.CGSTTaxAmt) AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer, SUM(tblSalesItem.SGSTTaxAmt) AS SGSTTaxAmt, tblSalesItem.IGSTTaxPer, SUM(tblSalesItem.IGSTTaxAmt) AS IGSTTaxAmt, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount,  SUM(tblSalesItem.InonTaxableAmount) AS InonTaxableAmount " &
                                            " FROM  " & tblDetail & "  AS tblSalesItem INNER JOIN tblHSNCode INNER JOIN tblItemMaster ON tblHSNCode.HSNID = tblItemMaster.HSNID ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN " & TblMaster & " as tblSales ON tblSalesItem.InvID = tblSales.InvId  " &
                                            "WHERE (Cancelled = 0) And (blnHold = 0) and GSttype='" & Replace(GstTYpe, "'", "''") & "' and StateID=" & StateID & "" &
                                            " and BillTYpe='" & Replace(BillType, "'", "''") & "' and (tblSales.invdate= '" & Format(CDate(SQL2("InvDate")), "dd/MMM/yyyy") & "') " & Cond1 & Cond2 &
                                            " and tblSales.CCID=" & Val(SQL2("CCID")) & " and tblSales.VchTypeID=" & Val(SQL2("VchTypeID")) & " and isnull(tblSales.Prefix,'')='" & Replace(SQL2("Prefix") & "", "'", "''") & "' and isnull(tblSales.TaxType,'')='" & Replace(SQL2("TaxType") & "", "'", "''") & "' " &
                                            " GROUP BY tblHSNCode.HSNCODE, tblSalesItem.TaxPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer " &
                                            " ORDER BY tblHSNCode.HSNCODE")
                Do While Not SQL3.eof


                    ' One row is added per HSN and rate combination. Its amounts land only in the
                    ' column set whose rate matches this line's TaxPer.
                    dgvTax.Rows.Add()
                    dgvTax(15, dgvTax.Rows.Count - 1).Value = SQL3("HSNCODE")
                    For DgvCol As Integer = 16 To 15 + cntTax
                        ' Headers without a hyphen, such as BillAmt, split into a single part and
                        ' are skipped.
                        Dim HdrDetl() As String = Split(dgvTax.Columns(DgvCol).HeaderText, "-")
                        If UBound(HdrDetl) > 0 Then
                            rate = Val(HdrDetl(1))
                            Select Case HdrDetl(0).ToUpper
                                Case "CGSTTAXABLE", "CGSTTAX", "SGSTTAXABLE", "SGSTTAX"
                                    ' CGST and SGST headers show half the rate, so the rate is
                                    ' doubled before it is compared with TaxPer. For example,
                                    ' "CGSTTax-9" becomes 18 and matches a TaxPer of 18.
                                    rate = rate * 2
                            End Select
                            If rate = Val(SQL3("TaxPer")) Then
                                Select Case HdrDetl(0).ToUpper
                                    Case "TAXABLE"
                                        ' The rate-0 taxable column takes the non-taxable amount
                                        ' instead of the taxable one.
                                        If rate = 0 Then
                                            dgvTax(DgvCol, dgvTax.Rows.Count - 1).Value = Format(Val(SQL3("InonTaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax(DgvCol, EN).Value = Format(Val(dgvTax(DgvCol, EN).Value) + Val(SQL3("InonTaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax(DgvCol, 0).Value = Format(Val(dgvTax(DgvCol, 0).Value) + Val(SQL3("InonTaxableAmount")), DCSApp.GBizAmt)
                                        Else
                                            dgvTax(DgvCol, dgvTax.Rows.Count - 1).Value = Format(Val(SQL3("ITaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax(DgvCol, EN).Value = Format(Val(dgvTax(DgvCol, EN).Value) + Val(SQL3("ITaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax(DgvCol, 0).Value = Format(Val(dgvTax(DgvCol, 0).Value) + Val(SQL3("ITaxableAmount")), DCSApp.GBizAmt)
                                        End If
                                    Case "TAX"
                                        dgvTax(DgvCol, dgvTax.Rows.Count - 1).Value = Format(Val(SQL3("TaxAmount")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, EN).Value = Format(Val(dgvTax(DgvCol, EN).Value) + Val(SQL3("TaxAmount")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, 0).Value = Format(Val(dgvTax(DgvCol, 0).Value) + Val(SQL3("TaxAmount")), DCSApp.GBizAmt)
                                    Case "CGSTTAX"
                                        ' The HSN row's cell is filled only when this line has a
                                        ' positive CGST percentage, but the group and grand-total
                                        ' cells are added to either way. The SGST and IGST cases
                                        ' below follow the same pattern.
                                        If Val(SQL3("CGSTTaxPer")) > 0 Then dgvTax(DgvCol, dgvTax.Rows.Count - 1).Value = Format(Val(SQL3("CGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, EN).Value = Format(Val(dgvTax(DgvCol, EN).Value) + Val(SQL3("CGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, 0).Value = Format(Val(dgvTax(DgvCol, 0).Value) + Val(SQL3("CGSTTaxAmt")), DCSApp.GBizAmt)
                                    Case "SGSTTAX"
                                        If Val(SQL3("SGSTTaxPer")) > 0 Then dgvTax(DgvCol, dgvTax.Rows.Count - 1).Value = Format(Val(SQL3("SGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, EN).Value = Format(Val(dgvTax(DgvCol, EN).Value) + Val(SQL3("SGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, 0).Value = Format(Val(dgvTax(DgvCol, 0).Value) + Val(SQL3("SGSTTaxAmt")), DCSApp.GBizAmt)
                                    Case "IGSTTAX"
                                        If Val(SQL3("IGSTTaxPer")) > 0 Then dgvTax(DgvCol, dgvTax.Rows.Count - 1).Value = Format(Val(SQL3("IGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, EN).Value = Format(Val(dgvTax(DgvCol, EN).Value) + Val(SQL3("IGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax(DgvCol, 0).Value = Format(Val(dgvTax(DgvCol, 0).Value) + Val(SQL3("IGSTTaxAmt")), DCSApp.GBizAmt)
                                End Select
                            End If
                        End If
                    Next
                    ' Advancing here moves to the next HSN and rate combination within the same
                    ' group; the outer loop then moves to the next group.
                    SQL3.MoveNext()
                Loop
                SQL2.MoveNext()
            Loop
            ' Two rows are added. The last one receives the grand totals from row 0 for every
            ' amount column from Taxable (index 8) onward, and the empty row above it separates
            ' the totals from the data.
            dgvTax.Rows.Add()
            dgvTax.Rows.Add()
            For Cell As Integer = 8 To dgvTax.Columns.Count - 1
                dgvTax(Cell, dgvTax.Rows.Count - 1).Value = dgvTax(Cell, 0).Value
            Next
            StyleGridRow(dgvTax, dgvTax.Rows.Count - 1, StyleType.Total)
            ' Row 0 is removed only after its totals have been copied, so the accumulator never
            ' appears in the finished grid.
            dgvTax.Rows.RemoveAt(0)
            dgvTax.Columns(0).Visible = False
            dgvTax.Columns(1).Visible = True
            frmProgress.Close()

        Catch ex As Exception
            ' On any error the progress form is closed and all rows are cleared, leaving only the
            ' rebuilt columns before the message is shown.
            frmProgress.Close()
            dgvTax.Rows.Clear()
            MsgBox(ex.Message)
        End Try
    End Function
#End Region

End Class
