' Builds a GST tax split statement in the dgvTax grid for sales, purchase or stock journal
' vouchers in the dtpfrom to dtpto range. Results can be narrowed by the voucher type and cost
' centre lists. The grid gets fixed invoice columns, then one Taxable-0 column, then five columns
' for each distinct positive item tax rate. Each invoice becomes one row, followed by one row per
' HSN code and rate group, and every amount is also added into a running total row. The column
' layout must be built before any rows, because the item loop finds rate columns by index and
' header text. frmProgress is shown while rows load and closed at the end or on error.
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    Private Sub CHKNEWWINDOW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKNEWWINDOW.CheckedChanged

    End Sub

    ''' <summary>
    ''' Fills the grid from scratch for the given MasterType. Header tables supply the invoice
    ''' lines, and item tables joined to tblItemMaster and tblHSNCode supply the per-rate split. The
    ''' grand totals finish as the last row, with a blank row above them.
    ''' </summary>
    Private Function FillTaxSplitStatement(ByVal MasterType As String)
        Dim mainTbl As String, ItemTbl As String
        Dim ColCount As Integer
        Dim Rs As New sqlControl
        Dim vchqry As String
        Dim CCQry As String

        Try
            ' Matching ignores case because of ToUpper; any other value leaves both table names
            ' unset.
            Select Case MasterType.ToUpper
                Case "SALES"
                    mainTbl = "tblSales"
                    ItemTbl = "tblSalesItem"
                Case "PURCHASE"
                    mainTbl = "tblPurchase"
                    ItemTbl = "tblPurchaseItem"
                Case "STOCKJOURNAL"
                    mainTbl = "tblStockJournal"
                    ItemTbl = "tblStockJournalItem"

            End Select

            tabMain.TabPages(0).Text = MasterType.ToUpper & " Tax Split Day Wise "
            ' Clearing the columns drops the rate columns from a previous run, whose rates may
            ' differ.
            dgvTax.Columns.Clear()
            ' Fixed columns run from InvID at index 0 (hidden) to HSNCODE at index 15. The item
            ' loop addresses HSNCODE as 15, the rate columns from 16, and the final copy from 6,
            ' so adding a column ahead of them shifts all three numbers.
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
            ' Taxable-0 sits at index 16 and collects the non-taxable amount of item groups whose
            ' rate is zero.
            dgvTax.Columns.Add("Taxable-" & 0, "Taxable-" & 0)
            Rs.Open("SELECT Distinct TaxPer    FROM " & ItemTbl & " WHERE TaxPer>0 Order by TaxPer")
            ' ColCount starts at 2 to cover Taxable-0 plus one more index. With rates 5 and 18 it
            ' ends at 12, so the loop scans 16 to 27. That covers Taxable-0, the two five-column
            ' groups and BillAmt at 27, which has no hyphen and is skipped.
            ColCount = 2
            Do While Not Rs.eof()
                dgvTax.Columns.Add("Taxable-" & Rs("taxPer"), "Taxable-" & Rs("taxPer"))
                dgvTax.Columns.Add("Tax-" & Rs("taxPer"), "Tax-" & Rs("taxPer"))
                ' Because / binds tighter than &, rate 18 gives the name CGSTTax-18 but the header
                ' CGSTTax-9; the item loop parses the header, not the name.
                dgvTax.Columns.Add("CGSTTax-" & Rs("taxPer"), "CGSTTax-" & Rs("taxPer") / 2)
                dgvTax.Columns.Add("SGSTTax-" & Rs("taxPer"), "SGSTTax-" & Rs("taxPer") / 2)
                dgvTax.Columns.Add("IGSTTax-" & Rs("taxPer"), "IGSTTax-" & Rs("taxPer"))
                ColCount = ColCount + 5
                Rs.MoveNext()
            Loop

            dgvTax.Columns.Add("BillAmt", "BillAmt")

            ' Tag holds the checked items' data. When the voucher type list is hidden, its Tag is
            ' not refreshed and keeps whatever it held before.
            If LstVchtype.Visible = True Then
                LstVchtype.Tag = LstVchtype.GetCheckedItemdata
            End If
            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata
            ' An empty Tag omits the filter; an unset vchqry or CCQry concatenates as an empty
            ' string.
            If LstVchtype.Tag <> "" Then vchqry = " and vchtypeId in ( " & LstVchtype.Tag & ")"
            If LstCostCentre.Tag <> "" Then CCQry = " and CCID in ( " & LstCostCentre.Tag & ")"

            ' Loads invoice headers in the date range that are neither cancelled nor on hold,
            ' ordered by date and number. The nested Replace rewrites DCSApp.GBizAmt into a quoted
            ' pattern for SQL FORMAT, so the three GST totals arrive as formatted text.
            Rs.Open("Select  InvId,AutoNum       ,InvNo      ,Prefix      ,InvDate    ,GSTType      ,Party	   ,PartyGSTIN      ,BillType	  ,StateID      ,Taxable      ,NonTaxable          ,TaxAmt      ,Format(CGSTTotal, " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "') As CGSTTotal      ,Format(SGSTTotal, " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "') As SGSTTotal      ,Format(IGSTTotal, " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "') As IGSTTotal  , FloodCessTot   ,BillAmt  FROM " & mainTbl & " Where invdate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' and cancelled=0 and BlnHold=0 " & vchqry & CCQry & "Order by InvDate,AutoNum")
            frmProgress.Show()
            ' The extra 100 keeps one step per invoice below Maximum.
            frmProgress.prg.Maximum = Rs.RecordCount + 100
            frmProgress.prg.Value = 0
            ' Row 0 is the running total row; every amount below is added into it.
            dgvTax.Rows.Add()

            Do While Not Rs.eof
                frmProgress.changeprgValue(frmProgress.prg.Value + 1)
                frmProgress.lblStatus.Text = "Loading... " & Rs("INvDate") & " " & Rs("INvNo")

                dgvTax.Rows.Add()
                dgvTax.Item("InvID", dgvTax.Rows.Count - 1).Value = Rs("InvID")
                dgvTax.Item("InvNo", dgvTax.Rows.Count - 1).Value = Rs("INvNo")
                dgvTax.Item("INvDate", dgvTax.Rows.Count - 1).Value = Rs("INvDate")
                dgvTax.Item("GSTType", dgvTax.Rows.Count - 1).Value = Rs("GSTType")
                dgvTax.Item("Party", dgvTax.Rows.Count - 1).Value = Rs("Party")
                dgvTax.Item("PartyGSTIN", dgvTax.Rows.Count - 1).Value = Rs("PartyGSTIN")
                dgvTax.Item("BillType", dgvTax.Rows.Count - 1).Value = Rs("BillType")
                dgvTax.Item("StateID", dgvTax.Rows.Count - 1).Value = Rs("StateID")
                dgvTax.Item("Taxable", dgvTax.Rows.Count - 1).Value = Rs("Taxable")
                ' Each header amount is written raw to the invoice row and added to row 0. Val
                ' reads the cell text back as a number, and Format reapplies GBizAmt.
                dgvTax.Item("Taxable", 0).Value = Format(Val(dgvTax.Item("Taxable", 0).Value) + Val(Rs("Taxable")), DCSApp.GBizAmt)
                dgvTax.Item("NonTaxable", dgvTax.Rows.Count - 1).Value = Rs("NonTaxable")
                dgvTax.Item("NonTaxable", 0).Value = Format(Val(dgvTax.Item("NonTaxable", 0).Value) + Val(Rs("NonTaxable")), DCSApp.GBizAmt)
                dgvTax.Item("TaxAmt", dgvTax.Rows.Count - 1).Value = Rs("TaxAmt")
                dgvTax.Item("TaxAmt", 0).Value = Format(Val(dgvTax.Item("TaxAmt", 0).Value) + Val(Rs("TaxAmt")), DCSApp.GBizAmt)

                dgvTax.Item("CGSTTotal", dgvTax.Rows.Count - 1).Value = Rs("CGSTTotal")
                dgvTax.Item("CGSTTotal", 0).Value = Format(Val(dgvTax.Item("CGSTTotal", 0).Value) + Val(Rs("CGSTTotal")), DCSApp.GBizAmt)

                dgvTax.Item("SGSTTotal", dgvTax.Rows.Count - 1).Value = Rs("SGSTTotal")
                dgvTax.Item("SGSTTotal", 0).Value = Format(Val(dgvTax.Item("SGSTTotal", 0).Value) + Val(Rs("SGSTTotal")), DCSApp.GBizAmt)

                dgvTax.Item("IGSTTotal", dgvTax.Rows.Count - 1).Value = Rs("IGSTTotal")
                dgvTax.Item("IGSTTotal", 0).Value = Format(Val(dgvTax.Item("IGSTTotal", 0).Value) + Val(Rs("IGSTTotal")), DCSApp.GBizAmt)

                dgvTax.Item("FloodCessTot", dgvTax.Rows.Count - 1).Value = Format(Val(Rs("FloodCessTot")), DCSApp.GBizAmt)
                dgvTax.Item("FloodCessTot", 0).Value = Format(Val(dgvTax.Item("FloodCessTot", 0).Value) + Val(Rs("FloodCessTot")), DCSApp.GBizAmt)

                dgvTax.Item("BillAmt", dgvTax.Rows.Count - 1).Value = Rs("BillAmt")
                dgvTax.Item("BillAmt", 0).Value = Format(Val(dgvTax.Item("BillAmt", 0).Value) + Val(Rs("BillAmt")), DCSApp.GBizAmt)


                Dim rowStyle As New WindowStyles
                ' rowCount fixes the invoice row index before the HSN rows are appended beneath
                ' it, so each rate amount can also roll up into the invoice line.
                Dim rowCount As Integer = dgvTax.Rows.Count - 1
                Dim rsItems As New sqlControl
                Dim tot As Double = 0
                ' Sums the invoice's item lines per HSN code and tax split. ItemTbl is aliased as
                ' tblSalesItem so the same query serves every master type.
                rsItems.Open("SELECT        TOP (100) PERCENT tblHSNCode.HSNCODE, tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, tblSalesItem.CGSTTaxPer, Format(sum(tblSalesItem.CGSTTaxAmt), " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "') AS CGSTTaxAmt,  tblSalesItem.SGSTTaxPer, Format(SUM(tblSalesItem.SGSTTaxAmt), " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "') AS SGSTTaxAmt, tblSalesItem.IGSTTaxPer, Format(SUM(tblSalesItem.IGSTTaxAmt), " & Replace(Replace(DCSApp.GBizAmt, "#", "N'"), "0", "#") & "') AS IGSTTaxAmt, tblSalesItem.InvID, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount, SUM(tblSalesItem.InonTaxableAmount) AS InonTaxableAmount  FROM    " & ItemTbl & "  as      tblSalesItem INNER JOIN tblHSNCode INNER JOIN tblItemMaster ON tblHSNCode.HSNID = tblItemMaster.HSNID ON tblSalesItem.ItemId = tblItemMaster.ItemID WHERE  INVid=" & Rs("InvID") & "  GROUP BY tblHSNCode.HSNCODE, tblSalesItem.TaxPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer, tblSalesItem.InvID ORDER BY tblHSNCode.HSNCODE ")


                Do While Not rsItems.eof
                    dgvTax.Rows.Add()
                    ' Index 15 is the HSNCODE column.
                    dgvTax.Item(15, dgvTax.Rows.Count - 1).Value = rsItems("HSNCODE")
                    Dim temp() As String
                    ' Only columns whose header rate equals this group's TaxPer receive values.
                    For ii = 16 To ColCount + 15
                        temp = Split(dgvTax.Columns.Item(ii).HeaderText, "-")
                        If UBound(temp) > 0 Then
                            ' tot is the rate after the hyphen. CGST and SGST headers carry half
                            ' the rate and are doubled back, so CGSTTax-9 gives 18 and matches
                            ' TaxPer 18.
                            tot = Val(temp(1))
                            Select Case temp(0).ToUpper
                                Case "CGSTTAXABLE", "CGSTTAX", "SGSTTAXABLE", "SGSTTAX"
                                    tot = tot * 2
                            End Select
                            ' A matching amount lands in three places: the HSN row, the invoice
                            ' row at rowCount and the total row 0.
                            If tot = Val(rsItems("TaxPer")) Then
                                Select Case temp(0).ToUpper
                                    Case "TAXABLE"
                                        ' Only Taxable-0 has tot zero, so zero-rate groups put
                                        ' their non-taxable amount there.
                                        If tot = 0 Then
                                            dgvTax.Item(ii, dgvTax.Rows.Count - 1).Value = Format(Val(rsItems("InonTaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax.Item(ii, rowCount).Value = Format(Val(dgvTax.Item(ii, rowCount).Value) + Val(rsItems("InonTaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax.Item(ii, 0).Value = Format(Val(dgvTax.Item(ii, 0).Value) + Val(rsItems("InonTaxableAmount")), DCSApp.GBizAmt)
                                        Else
                                            dgvTax.Item(ii, dgvTax.Rows.Count - 1).Value = Format(Val(rsItems("ITaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax.Item(ii, rowCount).Value = Format(Val(dgvTax.Item(ii, rowCount).Value) + Val(rsItems("ITaxableAmount")), DCSApp.GBizAmt)
                                            dgvTax.Item(ii, 0).Value = Format(Val(dgvTax.Item(ii, 0).Value) + Val(rsItems("ITaxableAmount")), DCSApp.GBizAmt)

                                        End If
                                    Case "TAX"
                                        dgvTax.Item(ii, dgvTax.Rows.Count - 1).Value = Format(Val(rsItems("TaxAmount")), DCSApp.GBizAmt)
                                        dgvTax.Item(ii, rowCount).Value = Format(Val(dgvTax.Item(ii, rowCount).Value) + Val(rsItems("TaxAmount")), DCSApp.GBizAmt)
                                        dgvTax.Item(ii, 0).Value = Format(Val(dgvTax.Item(ii, 0).Value) + Val(rsItems("TaxAmount")), DCSApp.GBizAmt)

                                    Case "CGSTTAX"
                                        ' The HSN row cell is filled only when that component's
                                        ' rate is positive, so an IGST group leaves its CGST cell
                                        ' blank. The invoice and total rows still add the amount.
                                        If Val(rsItems("CGSTTaxPer")) > 0 Then
                                            dgvTax.Item(ii, dgvTax.Rows.Count - 1).Value = Format(Val(rsItems("CGSTTaxAmt")), DCSApp.GBizAmt)
                                        End If
                                        dgvTax.Item(ii, rowCount).Value = Format(Val(dgvTax.Item(ii, rowCount).Value) + Val(rsItems("CGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax.Item(ii, 0).Value = Format(Val(dgvTax.Item(ii, 0).Value) + Val(rsItems("CGSTTaxAmt")), DCSApp.GBizAmt)
                                    Case "SGSTTAX"
                                        If Val(rsItems("SGSTTaxPer")) > 0 Then
                                            dgvTax.Item(ii, dgvTax.Rows.Count - 1).Value = Format(Val(rsItems("SGSTTaxAmt")), DCSApp.GBizAmt)
                                        End If
                                        dgvTax.Item(ii, rowCount).Value = Format(Val(dgvTax.Item(ii, rowCount).Value) + Val(rsItems("SGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax.Item(ii, 0).Value = Format(Val(dgvTax.Item(ii, 0).Value) + Val(rsItems("SGSTTaxAmt")), DCSApp.GBizAmt)
                                    Case "IGSTTAX"
                                        If Val(rsItems("IGSTTaxPer")) > 0 Then
                                            dgvTax.Item(ii, dgvTax.Rows.Count - 1).Value = Format(Val(rsItems("IGSTTaxAmt")), DCSApp.GBizAmt)
                                        End If

                                        dgvTax.Item(ii, rowCount).Value = Format(Val(dgvTax.Item(ii, rowCount).Value) + Val(rsItems("IGSTTaxAmt")), DCSApp.GBizAmt)
                                        dgvTax.Item(ii, 0).Value = Format(Val(dgvTax.Item(ii, 0).Value) + Val(rsItems("IGSTTaxAmt")), DCSApp.GBizAmt)
                                End Select
                            End If
                        End If
                    Next ii
                    rsItems.MoveNext()
                Loop
                ' Advances to the next invoice only after all its HSN rows are added, keeping each
                ' invoice's groups directly under it.
                Rs.MoveNext()
            Loop
            ' The first added row stays blank as a separator, and the second receives the totals.
            ' Copying from column 6 skips id, number, date, type and party fields.
            dgvTax.Rows.Add()
            dgvTax.Rows.Add()
            For i = 6 To dgvTax.Columns.Count - 1
                dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = dgvTax.Item(i, 0).Value
            Next
            StyleGridRow(dgvTax, dgvTax.Rows.Count - 1, 2)
            ' Removing row 0 after the copy leaves the totals only at the bottom and shifts every
            ' row index down by one.
            dgvTax.Rows.RemoveAt(0)
            frmProgress.Close()

        Catch ex As Exception
            ' On any error the progress form closes and all rows are cleared, so no partial
            ' statement remains; the columns stay.
            frmProgress.Close()
            dgvTax.Rows.Clear()
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sets prg to NEwValue after passing it through Val. Any exception from the assignment is
    ''' discarded, leaving the previous value.
    ''' </summary>
    Function changeprgValue(ByVal NEwValue As Long)
        Try
            prg.Value = Val(NEwValue)
        Catch ex As Exception

        End Try
    End Function

End Class
