' Builds a per-invoice GST split report in the dgvTax grid for sales, purchase or stock journal
' vouchers. FillTaxSplitNormalDetail first lays out fixed columns plus five columns for each
' distinct positive tax rate in the item table. It then reads one grouped row per invoice in the
' date range and queries each invoice's item lines, grouped by rate, to fill the matching rate
' columns. Grid row 0 holds a running total throughout; it is copied to a footer row styled by
' StyleGridRow and then removed. cboTableName_SelectedIndexChanged reloads the voucher type list
' that the report reads as a filter.
Imports System.Data.Odbc
Partial Public Class frmTaxReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call, since clearing the columns also drops every
    ''' row. Fixed fields are written by column name, while rate columns are found by index and
    ''' header text, so the column order built below is what the index ranges later rely on.
    ''' </summary>
    Private Function FillTaxSplitNormalDetail(MasterType As String)
        Dim tblMaster As String
        Dim tblDetail As String
        Dim Vchtype As String
        Dim cc As String
        Dim MainSql As New sqlControl
        Try

            ' The comparison ignores case, so "Sales" and "SALES" both choose tblSales and
            ' tblSalesItem. Any other value leaves both table names unset, and they concatenate
            ' into the queries as empty text.
            Select Case MasterType.ToUpper
                Case "SALES"
                    tblMaster = "tblSales"
                    tblDetail = "tblSalesItem"

                Case "PURCHASE"
                    tblMaster = "tblPurchase"
                    tblDetail = "tblPurchaseItem"
                Case "STOCKJOURNAL"
                    tblMaster = "tblStockJournal"
                    tblDetail = "tblStockJournalItem"

            End Select

            ' Fixed columns take indexes 0 to 17 (InvID through HSNCODE), so the amount columns
            ' start at 8 and CashDiscount sits at 16. Both the footer copy loop and the rate
            ' matching loop depend on these positions.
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
            dgvTax.Columns.Add("OtherExpense", "OtherExpense")
            dgvTax.Columns.Add("CashDiscount", "CashDiscount")
            dgvTax.Columns.Add("HSNCODE", "HSNCODE")
            dgvTax.Columns("HSNCODE").Visible = False
            ' Index 18 collects zero-rated lines: its header rate 0 matches item rows whose TaxPer
            ' is 0.
            dgvTax.Columns.Add("Taxable-" & 0, "Taxable-" & 0)
            ' Rate columns come from every positive rate in the whole item table, not just the
            ' chosen period, so some rate columns can stay blank in the report.
            MainSql.Open("SELECT Distinct TaxPer    FROM " & tblDetail & " WHERE TaxPer>0 Order by TaxPer")
            ' ctr starts at 2 so that 16 + ctr reaches the last rate column. With n rates, ctr = 2
            ' + 5n and the rate columns end at index 18 + 5n, just before BillAmt. For example,
            ' rates 5 and 12 give ctr = 12, and the later loop runs from 16 to 28.
            Dim ctr As Integer = 2
            Do While Not MainSql.eof()
                dgvTax.Columns.Add("Taxable-" & MainSql("taxPer"), "Taxable-" & MainSql("taxPer"))
                dgvTax.Columns.Add("Tax-" & MainSql("taxPer"), "Tax-" & MainSql("taxPer"))
                ' CGST and SGST headers show half the rate while the column names keep the full
                ' rate; for 18 the header reads CGSTTax-9. Matching later uses the header text,
                ' not the name.
                dgvTax.Columns.Add("CGSTTax-" & MainSql("taxPer"), "CGSTTax-" & MainSql("taxPer") / 2)
                dgvTax.Columns.Add("SGSTTax-" & MainSql("taxPer"), "SGSTTax-" & MainSql("taxPer") / 2)
                dgvTax.Columns.Add("IGSTTax-" & MainSql("taxPer"), "IGSTTax-" & MainSql("taxPer"))
                ctr = ctr + 5
                MainSql.MoveNext()
            Loop


            dgvTax.Columns.Add("BillAmt", "BillAmt")

            ' The voucher list is read only while it is visible; otherwise its Tag keeps whatever
            ' it held before.
            If LstVchtype.Visible = True Then
                LstVchtype.Tag = LstVchtype.GetCheckedItemdata
            End If

            LstCostCentre.Tag = LstCostCentre.GetCheckedItemdata

            ' An empty voucher selection only raises a tray notice. The report still runs with no
            ' voucher type filter, so every type in the chosen table is included.
            If LstVchtype.Tag <> "" Then
                Vchtype = " and vchtypeId in ( " & LstVchtype.Tag & ")"
            Else
                NotifyIcon("YOu are mixing Vouchers", "Please select Vouchertypes for correct Results", 5000)
            End If
            ' No checked cost centres means no cost centre filter.
            If LstCostCentre.Tag <> "" Then
                cc = " and CCID in ( " & LstCostCentre.Tag & ")"
            End If
            ' Returns one row per invoice with its header amounts summed; the grouping also covers
            ' vchtypeID, CCID and Taxtype. The date range is applied in HAVING, using dates
            ' written as dd/MMM/yyyy text.
            MainSql.Open("Select   INvID,Prefix,  InvNo ,  AutoNum, InvDate, GSTType, Party AS party, " & _
                      " PartyGSTIN, BillType, StateID, " & _
                      "SUM(Taxable) AS Taxable, SUM(NonTaxable) AS NonTaxable, SUM(TaxAmt) AS TaxAmt, " & _
                      "SUM(CGSTTotal) AS CGSTTotal, SUM(SGSTTotal) AS SGSTTotal, SUM(IGSTTotal) AS IGSTTotal,sum(FloodCessTot)  as FloodCessTot," & _
                      "SUM(BillAmt) AS BillAmt,sum(OtherExpense) as OtherExpense, sum(CashDiscount) as CashDiscount" & _
                      " FROM " & tblMaster & " as tblSales WHERE (Cancelled = 0) And (blnHold = 0) " & Vchtype & cc & " GROUP BY INvID,Prefix,  InvNo ,  AutoNum, InvDate, GSTType, Party , " & _
                      " PartyGSTIN, BillType, StateID,vchtypeID,CCID, BillType,Taxtype ,Prefix" & _
                      " HAVING        invdate between '" & Format(dtpfrom.Value, "dd/MMM/yyyy") & "' and '" & Format(dtpto.Value, "dd/MMM/yyyy") & "' Order by InvDate ")

            ' The bar's maximum is the invoice count plus 100, giving headroom above the one step
            ' taken per invoice.
            My.Forms.frmProgress.Show()
            My.Forms.frmProgress.prg.Maximum = MainSql.RecordCount + 100
            My.Forms.frmProgress.prg.Value = 0
            ' This first row, index 0, is the running total row. Each invoice adds its amounts
            ' into it, and it is moved to the footer at the end.
            dgvTax.Rows.Add()
            While Not MainSql.eof()
                My.Forms.frmProgress.changeprgValue(My.Forms.frmProgress.prg.Value + 1)
                My.Forms.frmProgress.lblStatus.Text = "Loading... " & MainSql("INvDate") & " " & MainSql("INvNo")
                ' DoEvents lets the progress form repaint for each invoice, since the loop runs on
                ' the UI thread.
                Application.DoEvents()

                ' These values are reused in the item query so its lines match the invoice's GST
                ' type, state and bill type.
                Dim billtype As String = MainSql("BillType")
                Dim Gsttype As String = MainSql("GstTYpe")
                Dim beid As Integer = Val(MainSql("stateID"))

                dgvTax.Rows.Add()
                dgvTax.Item("InvID", dgvTax.Rows.Count - 1).Value = MainSql("InvID")
                dgvTax.Item("InvNo", dgvTax.Rows.Count - 1).Value = MainSql("INvNo")
                dgvTax.Item("INvDate", dgvTax.Rows.Count - 1).Value = MainSql("INvDate")
                dgvTax.Item("GSTType", dgvTax.Rows.Count - 1).Value = MainSql("GSTType")
                dgvTax.Item("Party", dgvTax.Rows.Count - 1).Value = MainSql("Party")
                dgvTax.Item("CashDiscount", dgvTax.Rows.Count - 1).Value = MainSql("CashDiscount")
                ' Each amount is written to the invoice's row and also added into the same column
                ' of row 0, which holds the running total as text formatted with GBizAmt.
                dgvTax.Item("CashDiscount", 0).Value = Format(Val(dgvTax.Item("CashDiscount", 0).Value) + Val(MainSql("CashDiscount")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("OtherExpense", dgvTax.Rows.Count - 1).Value = MainSql("OtherExpense")
                dgvTax.Item("OtherExpense", 0).Value = Format(Val(dgvTax.Item("OtherExpense", 0).Value) + Val(MainSql("OtherExpense")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("PartyGSTIN", dgvTax.Rows.Count - 1).Value = MainSql("PartyGSTIN")
                dgvTax.Item("BillType", dgvTax.Rows.Count - 1).Value = MainSql("BillType")
                dgvTax.Item("StateID", dgvTax.Rows.Count - 1).Value = MainSql("StateID")

                dgvTax.Item("Taxable", dgvTax.Rows.Count - 1).Value = MainSql("Taxable")
                dgvTax.Item("Taxable", 0).Value = Format(Val(dgvTax.Item("Taxable", 0).Value) + Val(MainSql("Taxable")), mdlMain.DCSApp.GBizAmt)

                dgvTax.Item("NonTaxable", dgvTax.Rows.Count - 1).Value = MainSql("NonTaxable")
                dgvTax.Item("NonTaxable", 0).Value = Format(Val(dgvTax.Item("NonTaxable", 0).Value) + Val(MainSql("NonTaxable")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("TaxAmt", dgvTax.Rows.Count - 1).Value = MainSql("TaxAmt")
                dgvTax.Item("TaxAmt", 0).Value = Format(Val(dgvTax.Item("TaxAmt", 0).Value) + Val(MainSql("TaxAmt")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("CGSTTotal", dgvTax.Rows.Count - 1).Value = MainSql("CGSTTotal")
                dgvTax.Item("CGSTTotal", 0).Value = Format(Val(dgvTax.Item("CGSTTotal", 0).Value) + Val(MainSql("CGSTTotal")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("SGSTTotal", dgvTax.Rows.Count - 1).Value = MainSql("SGSTTotal")
                dgvTax.Item("SGSTTotal", 0).Value = Format(Val(dgvTax.Item("SGSTTotal", 0).Value) + Val(MainSql("SGSTTotal")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("IGSTTotal", dgvTax.Rows.Count - 1).Value = MainSql("IGSTTotal")
                dgvTax.Item("IGSTTotal", 0).Value = Format(Val(dgvTax.Item("IGSTTotal", 0).Value) + Val(MainSql("IGSTTotal")), mdlMain.DCSApp.GBizAmt)
                ' FloodCessTot is also formatted on the invoice row; the other header amounts are
                ' copied as returned.
                dgvTax.Item("FloodCessTot", dgvTax.Rows.Count - 1).Value = Format(Val(MainSql("FloodCessTot")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("FloodCessTot", 0).Value = Format(Val(dgvTax.Item("FloodCessTot", 0).Value) + Val(MainSql("FloodCessTot")), mdlMain.DCSApp.GBizAmt)
                dgvTax.Item("BillAmt", dgvTax.Rows.Count - 1).Value = MainSql("BillAmt")
                dgvTax.Item("BillAmt", 0).Value = Format(Val(dgvTax.Item("BillAmt", 0).Value) + Val(MainSql("BillAmt")), mdlMain.DCSApp.GBizAmt)

                Dim wf As New mdlMain.WindowStyles

                Dim BillRow As Integer = dgvTax.Rows.Count - 1
                Dim DR2 As New sqlControl
                Dim taxper As Double = 0
                ' Fetches this invoice's item lines joined to the item master and the HSN code,
                ' grouped by tax rate with its CGST, SGST and IGST percentages. Because these are
                ' inner joins, a line whose item or HSN record has no match contributes nothing.
                ' The filters repeat the invoice's id, date and header fields along with the
                ' voucher and cost centre filters.
                DR2.Open("SELECT  TOP (100) PERCENT  tblSalesItem.TaxPer, SUM(tblSalesItem.TaxAmount) AS TaxAmount, tblSalesItem.CGSTTaxPer, SUM(tblSalesItem.CGSTTaxAmt) AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer, SUM(tblSalesItem.SGSTTaxAmt) AS SGSTTaxAmt, tblSalesItem.IGSTTaxPer, SUM(tblSalesItem.IGSTTaxAmt) AS IGSTTaxAmt, SUM(tblSalesItem.ITaxableAmount) AS ITaxableAmount,  SUM(tblSalesItem.InonTaxableAmount) AS InonTaxableAmount  FROM  " & tblDetail & "  AS tblSalesItem INNER JOIN tblHSNCode INNER JOIN tblItemMaster ON tblHSNCode.HSNID = tblItemMaster.HSNID ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN  " & tblMaster & " as tblSales ON tblSalesItem.InvID = tblSales.InvId  WHERE (Cancelled = 0) And (blnHold = 0) and tblSalesItem.INvID=" & Val(MainSql("invid")) & " and GSttype='" & Replace(Gsttype, "'", "''") & "' and StateID=" & beid & " and BillTYpe='" & Replace(billtype, "'", "''") & "' and (tblSales.invdate= '" & Format(CDate(MainSql("InvDate")), "dd/MMM/yyyy") & "') " & Vchtype & cc & " GROUP BY  CCID,VchtypeID,tblSalesItem.TaxPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer, tblSalesItem.IGSTTaxPer ORDER BY tblSalesItem.TaxPer")

                While Not DR2.eof()

                    ' Scans every column from CashDiscount to the last rate column. Headers
                    ' without a '-' (CashDiscount, HSNCODE) fail the UBound check, and each column
                    ' whose header rate equals this item row's TaxPer receives its amount.
                    For i As Integer = 16 To 16 + ctr

                        Dim str As String() = Split(dgvTax.Columns(i).HeaderText, "-")
                        If UBound(str) > 0 Then
                            taxper = Val(str(1))
                            Select Case str(0).ToUpper
                                ' Halved headers are doubled back: CGSTTax-9 gives 18, which
                                ' matches an item row with TaxPer 18.
                                Case "CGSTTAXABLE", "CGSTTAX", "SGSTTAXABLE", "SGSTTAX"
                                    taxper *= 2
                            End Select
                            If taxper = Val(DR2("TaxPer")) Then
                                Select Case str(0).ToUpper
                                    Case "TAXABLE"
                                        ' The zero-rate Taxable column takes the non-taxable sum,
                                        ' while rated Taxable columns take the taxable sum.
                                        If taxper = 0 Then
                                            dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = Format(Val(DR2("InonTaxableAmount")), mdlMain.DCSApp.GBizAmt)
                                            dgvTax.Item(i, 0).Value = Format(Val(dgvTax.Item(i, 0).Value) + Val(DR2("InonTaxableAmount")), mdlMain.DCSApp.GBizAmt)
                                        Else
                                            dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = Format(Val(DR2("ITaxableAmount")), mdlMain.DCSApp.GBizAmt)
                                            dgvTax.Item(i, 0).Value = Format(Val(dgvTax.Item(i, 0).Value) + Val(DR2("ITaxableAmount")), mdlMain.DCSApp.GBizAmt)
                                        End If
                                    Case "TAX"
                                        dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = Format(Val(DR2("TaxAmount")), mdlMain.DCSApp.GBizAmt)
                                        dgvTax.Item(i, 0).Value = Format(Val(dgvTax.Item(i, 0).Value) + Val(DR2("TaxAmount")), mdlMain.DCSApp.GBizAmt)
                                    Case "CGSTTAX"
                                        ' The invoice cell is set only when that component's rate
                                        ' is positive, so an item carrying only IGST leaves its
                                        ' CGST and SGST cells blank. The total still adds the
                                        ' amount.
                                        If Val(DR2("CGSTTaxPer")) > 0 Then dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = Format(Val(DR2("CGSTTaxAmt")), mdlMain.DCSApp.GBizAmt)
                                        dgvTax.Item(i, 0).Value = Format(Val(dgvTax.Item(i, 0).Value) + Val(DR2("CGSTTaxAmt")), mdlMain.DCSApp.GBizAmt)
                                    Case "SGSTTAX"
                                        If Val(DR2("SGSTTaxPer")) > 0 Then dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = Format(Val(DR2("SGSTTaxAmt")), mdlMain.DCSApp.GBizAmt)
                                        dgvTax.Item(i, 0).Value = Format(Val(dgvTax.Item(i, 0).Value) + Val(DR2("SGSTTaxAmt")), mdlMain.DCSApp.GBizAmt)
                                    Case "IGSTTAX"
                                        If Val(DR2("IGSTTaxPer")) > 0 Then dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = Format(Val(DR2("IGSTTaxAmt")), mdlMain.DCSApp.GBizAmt)
                                        dgvTax.Item(i, 0).Value = Format(Val(dgvTax.Item(i, 0).Value) + Val(DR2("IGSTTaxAmt")), mdlMain.DCSApp.GBizAmt)
                                End Select
                            End If
                        End If

                    Next
                    DR2.MoveNext()
                End While
                MainSql.MoveNext()
            End While

            ' Appends a blank spacer row and then the footer row. The footer receives row 0's
            ' values from column 8 (Taxable) to the end, leaving the invoice fields empty.
            dgvTax.Rows.Add()
            dgvTax.Rows.Add()
            For i As Integer = 8 To dgvTax.Columns.Count - 1
                dgvTax.Item(i, dgvTax.Rows.Count - 1).Value = dgvTax.Item(i, 0).Value
            Next
            StyleGridRow(dgvTax, dgvTax.Rows.Count - 1, 2)
            ' Row 0 is removed only after its totals have been copied; every remaining row shifts
            ' up by one.
            dgvTax.Rows.RemoveAt(0)
            dgvTax.Columns(0).Visible = False
            dgvTax.Columns(1).Visible = True
            My.Forms.frmProgress.Close()
        Catch ex As Exception
            ' On failure the progress form is closed and all rows are cleared, but the columns
            ' built so far remain.
            My.Forms.frmProgress.Close()
            dgvTax.Rows.Clear()
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Applies one of three 12-point font and background combinations to every cell of a row: 1 is
    ''' italic on light blue, 2 is bold on orange (used for the totals footer), and 3 is underlined
    ''' on light yellow. Any other number leaves the row unchanged.
    ''' </summary>
    Private Sub StyleGridRow(ByRef Dgv As DataGridView, gridRow As Integer, StyleNUmbers As Integer)

        For gridCol As Integer = 0 To Dgv.Columns.Count - 1

            Select Case StyleNUmbers
                Case 1
                    Dgv.Item(gridCol, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Italic)
                    Dgv.Item(gridCol, gridRow).Style.BackColor = Color.FromArgb(156, 194, 232)
                Case 2
                    Dgv.Item(gridCol, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Bold)
                    Dgv.Item(gridCol, gridRow).Style.BackColor = Color.FromArgb(255, 171, 116)
                Case 3
                    Dgv.Item(gridCol, gridRow).Style.Font = New Font(My.Settings.FontName, 12, FontStyle.Underline)
                    Dgv.Item(gridCol, gridRow).Style.BackColor = Color.FromArgb(255, 229, 154)

            End Select
        Next
    End Sub

    Private Sub cboTableName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTableName.Click

    End Sub

    ''' <summary>
    ''' Reloads the voucher types in LstVchtype for the chosen table, selecting them by parent id
    ''' sets; the checked items later become the voucher filter in FillTaxSplitNormalDetail. An
    ''' index outside 0 to 2 leaves the list as it is, and any exception is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub cboTableName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTableName.SelectedIndexChanged
        Try
            If cboTableName.SelectedIndex = 0 Then 'Sales
                mdlMain.loadcontrol(LstVchtype, "Select VchTypeID,VchType from tblvchtype where parentid in (1,3,18,44) order by SortOrder ", False, False, True, False)
            ElseIf cboTableName.SelectedIndex = 1 Then 'Purchase
                mdlMain.loadcontrol(LstVchtype, "Select VchTypeID,VchType from tblvchtype where parentid in (2,4,13) order by SortOrder ", False, False, True, False)
            ElseIf cboTableName.SelectedIndex = 2 Then 'stockJournal
                mdlMain.loadcontrol(LstVchtype, "Select VchTypeID,VchType from tblvchtype where parentid in (5,6,1005) order by SortOrder ", False, False, True, False)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboTableName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTableName.TextChanged

    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

    End Sub
End Class
