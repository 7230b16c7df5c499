' Prints, exports or opens in the designer the current repacking bill as a local report. PrintBill
' builds one of two item queries for the voucher id held in txtVchNo.Tag, and a fixed set of named
' report parameters taken from the form's controls, dgv totals, the cash desk table and app
' settings. The designer path receives the SQL text itself. The viewer path runs the query, loads
' the report, and then either exports to a file or prints. Both retry on failure for as long as
' the user agrees.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Imports Microsoft.Reporting.WinForms
Imports DcsDll
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    Private Async Function PrintBill(ByVal blnOpenDesigner As Boolean, ByVal FileName As String, ByVal ReportName As String, ByVal blnTestPrint As Boolean, Optional ByVal strExportType As String = "Printer", Optional ByVal strOutputFile As String = "") As Task
        Try
            ' Val returns 0 for an empty or non-numeric balance as well as for a zero amount, so
            ' an unsaved or blank bill stops here before any query runs.
            If Val(lblBalance.Text) = 0 Then
                MsgBox("Please open a valid bill and take test print", MsgBoxStyle.Critical)
                Exit Function
            End If
            Dim SQL As String
            Dim DT As New sqlControl
            ' Both branches return the same column names, so the report reads the same fields
            ' either way. CGST and SGST columns are constant zeros, and the GST percent and amount
            ' appear only in the IGST columns.
            If mytrans.blnSummariseDuplicateItemsInPrint = False Then
                SQL = "SELECT    tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, " _
                & "tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, " _
                & "tblSalesItem.Expiry, tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, " _
                & "tblSalesItem.Free, tblSalesItem.Unit," & FormatSQL("tblSalesItem.Rate") & " as Rate, tblSalesItem.TaxPer, " _
                & " " & FormatSQL("tblSalesItem.TaxAmount") & "  as TaxAmount," & Format(0, DCSApp.GBizAmt) & " as Discount  , " _
                & "tblSalesItem.MRP" & " as MRP, 0 as ItemDiscountPer,0 as ItemDiscount," & FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & FormatSQL("tblSalesItem.INetAmount") & " as INetAmount," _
                & " 0 as CGSTTaxPer, 0 as CGSTTaxAmt, 0 as SGSTTaxPer, 0 as SGSTTaxAmt, " _
                & "tblSalesItem.GSTTaxPer as IGSTTaxPer, " & FormatSQL("tblSalesItem.GSTTaxAmt") & " as IGSTTaxAmt, 0 as iRateDiscPer," & Format(0, DCSApp.GBizAmt) & " as iRateDiscount, tblSalesItem.InvID" _
                & " FROM       " & StrDetailTableName & " AS     tblSalesItem " _
                & "INNER JOIN tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN tblManufacturer " _
                & "ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN tblCategories " _
                & "ON tblItemMaster.CategoryID = tblCategories.CategoryID left OUTER JOIN tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID Where InvID=" _
                & Val(txtVchNo.Tag) & " Order by SLNo"
            Else
                ' This is the summarised form. Rows that agree on every GROUP BY column (item, HSN
                ' code, batch, expiry, unit, rate, tax percent, MRP, GST percent, InvID) merge
                ' into one line, with Qty, Free, tax, taxable and net amounts summed. For example,
                ' two lines of the same batch at rate 10 with quantities 2 and 3 print as one line
                ' of 5. ROW_NUMBER renumbers the merged lines in ItemCode order. InvID is a
                ' grouped column, so HAVING filters the same way WHERE does.
                SQL = "SELECT  ROW_NUMBER() OVER (ORDER BY dbo.tblItemMaster.ItemCode) AS slno , dbo.tblHSNCode.HSNCODE, " _
                & "dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, " _
                & "dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, " _
                & "dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, SUM(tblSalesItem.Qty) " _
                & "AS Qty, SUM(tblSalesItem.Free) AS Free, tblSalesItem.Unit, " _
                & "tblSalesItem.Rate AS Rate, tblSalesItem.TaxPer, " _
                & " " & FormatSQL("SUM(tblSalesItem.TaxAmount)") & " AS TaxAmount," & Format(0, DCSApp.GBizAmt) & " AS Discount," & FormatSQL(" tblSalesItem.MRP") _
                & " as MRP," & Format(0, DCSApp.GBizAmt) & " as ItemDiscountPer," & Format(0, DCSApp.GBizAmt) & " AS ItemDiscount," & FormatSQL("SUM(tblSalesItem.ITaxableAmount)") & " AS ITaxableAmount," & FormatSQL(" SUM(tblSalesItem.INetAmount)") & " AS INetAmount, 0 as CGSTTaxPer," & Format(0, DCSApp.GBizAmt) & " AS CGSTTaxAmt, 0 as SGSTTaxPer," & Format(0, DCSApp.GBizAmt) & " AS SGSTTaxAmt, " _
                & "tblSalesItem.GSTTaxPer as IGSTTaxPer, " & FormatSQL("SUM(tblSalesItem.GSTTaxAmt)") & " AS IGSTTaxAmt, 0 as iRateDiscPer, " & Format(0, DCSApp.GBizAmt) & " AS iRateDiscount, tblSalesItem.InvID FROM       " & StrDetailTableName & " AS  tblSalesItem INNER JOIN dbo.tblItemMaster ON tblSalesItem.ItemId " _
                & "= dbo.tblItemMaster.ItemID INNER JOIN dbo.tblManufacturer ON " _
                & "dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN dbo.tblCategories ON " _
                & "dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID LEFT OUTER JOIN dbo.tblHSNCode " _
                & "ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID " _
                & "GROUP BY dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, " _
                & "dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, " _
                & " dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, tblSalesItem.Unit, " _
                & "tblSalesItem.Rate, tblSalesItem.TaxPer, tblSalesItem.MRP, tblSalesItem.GSTTaxPer, " _
                & "tblSalesItem.InvID HAVING tblSalesItem.InvID =" & Val(txtVchNo.Tag) & " Order by ItemCode "
            End If

            ' Every parameter name used below is always added, even when its value is empty or
            ' zero, so the report gets the full set of names on every path.
            Dim ReportParameters As New List(Of ReportParameter)

            ReportParameters.Add(ReportParameter("CompanyName", DCSApp.CompanyName))
            ReportParameters.Add(ReportParameter("CompanyAddress", DCSApp.Address))
            ReportParameters.Add(ReportParameter("ReportName", mytrans.MVchType))
            ReportParameters.Add(ReportParameter("ReportCriteria", "criteria"))

            ' Party, contact, address, GSTIN, state and bill-type parameters are all passed as
            ' empty strings here.
            ReportParameters.Add(ReportParameter("Party", ""))
            ReportParameters.Add(ReportParameter("GStType", ""))
            ReportParameters.Add(ReportParameter("PartyCode", ""))
            ReportParameters.Add(ReportParameter("MobileNo", ""))
            ReportParameters.Add(ReportParameter("email", ""))

            ReportParameters.Add(ReportParameter("PartyAddress", ""))
            ReportParameters.Add(ReportParameter("PARTYGSTIN", ""))
            ReportParameters.Add(ReportParameter("StateCode", ""))
            ReportParameters.Add(ReportParameter("BillType", ""))
            ReportParameters.Add(ReportParameter("PriceList", ""))
            ReportParameters.Add(ReportParameter("Costcentre", cmbCostCentre.Text))
            ReportParameters.Add(ReportParameter("AGENT", ""))
            ' The printed invoice number is the prefix text joined directly to the number text;
            ' for example, "RP" and "15" give "RP15".
            ReportParameters.Add(ReportParameter("InvNo", txtvchnoPrefix.Text + txtVchNo.Text))
            ReportParameters.Add(ReportParameter("InvDate", dtpVchDate.Text))
            ReportParameters.Add(ReportParameter("BillTime", dtpVchTime.Text))

            ReportParameters.Add(ReportParameter("MOP", ""))
            ReportParameters.Add(ReportParameter("Taxmode", cmbTaxMode.Text))
            ReportParameters.Add(ReportParameter("SalesMan", cmbStaff.Text))

            ' The totals are read from dgv by fixed position (1, 7, 16, 10, 13, 19, 31), so each
            ' index is tied to the layout of what dgv returns.
            ReportParameters.Add(ReportParameter("QtyTotal", FormatAmt(dgv.GetValue(1).ToString)))
            ReportParameters.Add(ReportParameter("GrossAmt", FormatAmt(dgv.GetValue(7).ToString)))
            ReportParameters.Add(ReportParameter("ItemDiscountTotal", FormatAmt(0)))
            ReportParameters.Add(ReportParameter("TaxAmt", FormatAmt(dgv.GetValue(16).ToString)))
            ReportParameters.Add(ReportParameter("Taxable", FormatAmt(dgv.GetValue(10).ToString)))
            ReportParameters.Add(ReportParameter("NonTaxable", FormatAmt(dgv.GetValue(13).ToString)))
            ReportParameters.Add(ReportParameter("CGSTTotal", FormatAmt(dgv.GetValue(19).ToString)))
            ReportParameters.Add(ReportParameter("NetAmount", FormatAmt(dgv.GetValue(31).ToString)))
            ReportParameters.Add(ReportParameter("OtherExpense", 0))

            ReportParameters.Add(ReportParameter("UserNarration", txtNarration.Text))
            ReportParameters.Add(ReportParameter("DiscPer", 0))


            ReportParameters.Add(ReportParameter("Discount", FormatAmt(Val(0))))
            ReportParameters.Add(ReportParameter("CashDiscount", FormatAmt(Val(0))))
            ReportParameters.Add(ReportParameter("RoundOFF", 0))
            ReportParameters.Add(ReportParameter("EffectiveDate", 0))
            ReportParameters.Add(ReportParameter("RefNo", txtRefNo.Text))
            ReportParameters.Add(ReportParameter("BillAmt", lblBalance.Text))
            ' This passes one less than DGVItem's row count; a grid with 6 rows gives 5.
            ReportParameters.Add(ReportParameter("SlNoTot", DGVItem.RowCount - 1))

            ReportParameters.Add(ReportParameter("Savings", FormatAmt(Val(0))))
            Dim BlnCashDeskDetails As Boolean = False

            ' When cash desk mode is on, the payment split is looked up by both voucher type id
            ' and invoice id. A missing row falls through to the zero defaults below.
            If mytrans.BLNCASHDESK = True Then
                Dim dtcashdesk As New sqlControl
                dtcashdesk.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]" _
                & "      ,[BalanceAmount]" _
                & "  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                If Not dtcashdesk.eof Then
                    ReportParameters.Add(ReportParameter("CardAmount", Format(Val(dtcashdesk.Item("CardAmount")), DCSApp.GBizAmt)))
                    ReportParameters.Add(ReportParameter("CardNotes", Format(Val(dtcashdesk.Item("CardNotes")), DCSApp.GBizAmt)))
                    ReportParameters.Add(ReportParameter("CreditAmount", Format(Val(dtcashdesk.Item("CreditAmount")), DCSApp.GBizAmt)))
                    ReportParameters.Add(ReportParameter("BankTransferAmount", Format(Val(dtcashdesk.Item("BankTransferAmount")), DCSApp.GBizAmt)))
                    ReportParameters.Add(ReportParameter("ChequeAmount", Format(Val(dtcashdesk.Item("ChequeAmount")), DCSApp.GBizAmt)))
                    ReportParameters.Add(ReportParameter("WalletsAmount", Format(Val(dtcashdesk.Item("WalletsAmount")), DCSApp.GBizAmt)))
                    ReportParameters.Add(ReportParameter("Cash", Format(Val(dtcashdesk.Item("Cash")), DCSApp.GBizAmt)))
                    ' The stored balance is negated before printing; a stored 50 prints as -50.
                    ReportParameters.Add(ReportParameter("BalanceAmount", Format(Val(dtcashdesk.Item("BalanceAmount")) * -1, DCSApp.GBizAmt)))

                    BlnCashDeskDetails = True
                End If
            End If
            ' This adds the same eight payment parameters with zero values, so the report has them
            ' whether cash desk is off or no cash desk row exists.
            If BlnCashDeskDetails = False Then
                ReportParameters.Add(ReportParameter("CardAmount", Format(Val(0), DCSApp.GBizAmt)))
                ' Unlike the other zero defaults, CardNotes is passed as a plain 0 rather than
                ' formatted with GBizAmt.
                ReportParameters.Add(ReportParameter("CardNotes", 0))
                ReportParameters.Add(ReportParameter("CreditAmount", Format(Val(0), DCSApp.GBizAmt)))
                ReportParameters.Add(ReportParameter("BankTransferAmount", Format(Val(0), DCSApp.GBizAmt)))
                ReportParameters.Add(ReportParameter("ChequeAmount", Format(Val(0), DCSApp.GBizAmt)))
                ReportParameters.Add(ReportParameter("WalletsAmount", Format(Val(0), DCSApp.GBizAmt)))
                ReportParameters.Add(ReportParameter("Cash", Format(Val(0), DCSApp.GBizAmt)))
                ReportParameters.Add(ReportParameter("BalanceAmount", Format(Val(0), DCSApp.GBizAmt)))
            End If
            ReportParameters.Add(ReportParameter("TaxSplit", GetTaxSplitString()))
            ReportParameters.Add(ReportParameter("UserName", DCSApp.UserName))

            ''''''''''''INWord Amount Calculation
            Dim subString As NoConversion = New NoConversion
            Dim AmountInword As String
            ' The words are built from the same balance that passed the check at the top, in the
            ' app's major and minor currency names.
            AmountInword = subString.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
            ' Every space is removed from the wording before it is passed, so words print run
            ' together.
            ReportParameters.Add(ReportParameter("InWords", AmountInword.Replace(" ", "")))
            ' The designer gets the SQL text and parameters to run itself, while the viewer path
            ' below runs the query first and hands over the opened sqlControl.
            If blnOpenDesigner = True Then
                ' The form reference is cleared before it is shown, so a new designer window is
                ' shown instead of an earlier one being reused.
                frmReportDesigner = Nothing

                frmReportDesigner.Show()
                Await frmReportDesigner.LoadWindow(SQL, "Sales", mytrans.MVchTypeID, ReportName, True, ReportParameters, "", DGVItem.Rows.Count)


                frmReportDesigner.Focus()
            Else
                ' A new sqlControl is opened on the chosen query for the viewer path.
                DT = New sqlControl

                DT.Open(SQL)


                ' The viewer is recreated in the same way, attached to the MDI parent, docked
                ' full, and then set to a fixed width of 936.
                frmReportViewer = Nothing
                frmReportViewer.MdiParent = frmMDIParent
                DockChildForm(frmReportViewer, "full")
                frmReportViewer.Width = 936

                frmReportViewer.Show()

                ' The print flags passed to LoadReport (confirmation, immediate print, preview)
                ' and the test-print flag all come from the voucher settings.
                Dim myRpt As LocalReport = frmReportViewer.LoadReport(FileName, ReportName, DT, "Sales", mytrans.MVchTypeID, ReportParameters, mytrans.BLNPRINTCONFIRMATION, mytrans.BLNPRINTIMMEDIATELY, mytrans.BLNSHOWPREVIEW, blnTestPrint, DGVItem.Rows.Count)
                frmReportViewer.Focus()
                ' Any export type other than "Printer" goes to file export. Export only happens
                ' when the type and the last four characters of the output name agree. For
                ' example, "PDF" with "bill.pdf" matches, because Mid takes characters 5 to 8 of
                ' the 8-character name. Any other pairing does nothing.
                If strExportType <> "Printer" Then

                    ' All three conditions are checked with And, so Mid runs for each of them. A
                    ' name shorter than four characters, including the default empty string, makes
                    ' Mid raise an exception, which the Catch shows as a message.
                    If (strExportType = "PDF" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".PDF") Or (strExportType = "Word" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".DOC") Or _
                        (strExportType = "Excel" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".XLS") Then
                        ' Export or print only runs when the loaded report has at least one data
                        ' source and a report path; otherwise the method ends without output or
                        ' message.
                        If myRpt.DataSources.Count <> 0 And myRpt.ReportPath <> Nothing Then
                            Dim lngPrintRetries As Long = 0
                            Dim lngPrintAttempts As Long
                            ' Export is retried while it fails, asking after each failure whether
                            ' to try again.
                            While frmReportViewer.ExportToFile(strOutputFile, strExportType) = False
                                ' The attempt counter starts at 0 and the retry limit starts at 0,
                                ' so the first failure already exceeds the limit.
                                lngPrintAttempts = lngPrintAttempts + 1
                                If lngPrintAttempts > lngPrintRetries Then
                                    If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                        ' Raising the limit to the current count allows exactly
                                        ' one more attempt before the user is asked again.
                                        lngPrintRetries = lngPrintAttempts
                                    Else
                                        Exit While
                                    End If
                                End If
                            End While
                        End If
                    End If

                Else
                    If myRpt.DataSources.Count <> 0 And myRpt.ReportPath <> Nothing Then
                        Dim lngPrintRetries As Long = 0
                        Dim lngPrintAttempts As Long

                        ' Printing follows the same retry pattern as export. After the first
                        ' failure the attempt count is 1 and the limit is 0, so the user is asked.
                        ' Yes sets the limit to 1, and a second failure (count 2) asks again. The
                        ' loop ends when PrintReport returns True or the user answers No.
                        While frmReportViewer.PrintReport = False

                            lngPrintAttempts = lngPrintAttempts + 1
                            If lngPrintAttempts > lngPrintRetries Then
                                If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                    lngPrintRetries = lngPrintAttempts
                                Else
                                    Exit While
                                End If
                            End If
                        End While

                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception from the query, report loading, Mid or export is shown as an
            ' information message, and the method returns without printing.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function


End Class
