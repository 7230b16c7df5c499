' Prints, previews or exports the bill currently open on the inward transaction form as a local
' report. PrintBill builds the line-item SQL, either one row per saved line or lines merged by
' item, and collects header, totals, cash-desk payment split, copy label and amount-in-words
' values from the form's controls into one ordered list of report parameters. The SQL and the
' parameters then go either to a report designer window or to a report viewer docked in the MDI
' parent. From the viewer, the bill is exported to a file or sent to the printer, with a retry
' loop that asks the user after each failure.
Imports DcsDll
Imports Microsoft.Reporting.WinForms
Imports BarcodeFree

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

#Region "Print Bill"
    ''' <summary>
    ''' blnOpenDesigner picks the designer path over the viewer. strExportType is compared against
    ''' "Printer", "PDF", "Word" and "Excel". PrintCopy (1 to 10) picks the copy label. Because
    ''' every error is caught inside, the returned Task completes normally even when printing fails,
    ''' so an awaiting caller never sees an exception from here.
    ''' </summary>
    Private Async Function PrintBill(ByVal blnOpenDesigner As Boolean, ByVal FileName As String, _
ByVal ReportName As String, ByVal blnTestPrint As Boolean, Optional ByVal strExportType As String = "Printer", Optional ByVal strOutputFile As String = "", Optional PrintCopy As Integer = 1) As Task

        ' This instance is created even when printing is refused below; the viewer path replaces
        ' it with a fresh one before showing it.
        rv = New frmReportViewer

        Try
            ' A bill whose balance label reads as zero, or is not numeric, is not printed. The
            ' same label later supplies BillAmt, ReturnAmt and the amount in words.
            If Val(lblBalance.Text) = 0 Then
                MsgBox("Please open a valid bill and take test print", MsgBoxStyle.Critical)
                Exit Function
            End If

            Dim cn As New sqlControl

            Dim StrPrint As String
            ' The flag chooses between one report row per saved line, kept in stored SlNo order,
            ' and rows merged by item.
            If mytrans.blnSummariseDuplicateItemsInPrint = False Then
                StrPrint = "SELECT    tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, tblSalesItem.Free, tblSalesItem.Unit," &
                        FormatSQL("tblSalesItem.Rate") & " as Rate, tblSalesItem.TaxPer, " &
                        " " &
                         FormatSQL("tblSalesItem.GrossAmount") & "  as GrossAmount," &
                       FormatSQL("tblSalesItem.TaxAmount") & "  as TaxAmount," & _
                          FormatSQL("tblSalesItem.Discount") & " as Discount  , " & _
                          "tblSalesItem.MRP" & " as MRP, tblSalesItem.ItemDiscountPer,tblSalesItem.ItemDiscount," & _
                        FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & _
                          FormatSQL("tblSalesItem.INetAmount") & " as INetAmount, tblSalesItem.CGSTTaxPer, " & _
                          FormatSQL("tblSalesItem.CGSTTaxAmt") & " as CGSTTaxAmt, tblSalesItem.SGSTTaxPer, " & _
                         FormatSQL("tblSalesItem.SGSTTaxAmt") & " as SGSTTaxAmt, tblSalesItem.IGSTTaxPer, " & _
                           FormatSQL("tblSalesItem.IGSTTaxAmt") & " as IGSTTaxAmt, tblSalesItem.iRateDiscPer," & FormatSQL("tblSalesItem.iRateDiscount") & " as iRateDiscount, tblSalesItem.InvID" &
                         " FROM       " & StrDetailTableName & " AS     tblSalesItem INNER JOIN tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID left OUTER JOIN tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID" &
                         " Where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo"
            Else
                ' Lines merge only when item, batch, expiry, unit, rate, MRP and every tax and
                ' discount percentage all match. For example, two lines of the same item at
                ' different rates stay separate. The serial number is renumbered 1, 2, 3… by
                ' ItemCode order, and the invoice filter sits in HAVING because InvID is one of
                ' the grouping keys.
                StrPrint = "SELECT  ROW_NUMBER() OVER (ORDER BY dbo.tblItemMaster.ItemCode) AS slno , dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, " & _
                            "dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, dbo.tblCategories.Category, " & _
                            "dbo.tblManufacturer.MnfName, SUM(tblSalesItem.Qty) AS Qty, SUM(tblSalesItem.Free) AS Free, tblSalesItem.Unit, tblSalesItem.Rate AS Rate," & _
                            " tblSalesItem.TaxPer,  " & FormatSQL("sum(tblSalesItem.GrossAmount)") & "  as GrossAmount," & _
                            FormatSQL("SUM(tblSalesItem.TaxAmount)") & " AS TaxAmount," & _
                           FormatSQL("SUM(tblSalesItem.Discount)") & " AS Discount," & FormatSQL(" tblSalesItem.MRP") & " as MRP," & FormatSQL(" tblSalesItem.ItemDiscountPer") & " as ItemDiscountPer," & _
                           FormatSQL(" SUM(tblSalesItem.ItemDiscount)") & " AS ItemDiscount," & FormatSQL("SUM(tblSalesItem.ITaxableAmount)") & " AS ITaxableAmount," & _
                            FormatSQL(" SUM(tblSalesItem.INetAmount)") & " AS INetAmount, tblSalesItem.CGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.CGSTTaxAmt)") & " AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.SGSTTaxAmt)") & " AS SGSTTaxAmt, " & _
                            "tblSalesItem.IGSTTaxPer, " & FormatSQL("SUM(tblSalesItem.IGSTTaxAmt)") & " AS IGSTTaxAmt, tblSalesItem.iRateDiscPer, " & FormatSQL("SUM(tblSalesItem.iRateDiscount)") & " AS iRateDiscount, tblSalesItem.InvID " & _
                            "FROM       " & StrDetailTableName & " AS  tblSalesItem INNER JOIN dbo.tblItemMaster ON tblSalesItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID LEFT OUTER JOIN dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID " & _
                            "GROUP BY dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, " & _
                            " dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, tblSalesItem.Unit, tblSalesItem.Rate, tblSalesItem.TaxPer, tblSalesItem.MRP, tblSalesItem.ItemDiscountPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer, " & _
                            " tblSalesItem.IGSTTaxPer, tblSalesItem.iRateDiscPer, tblSalesItem.InvID HAVING tblSalesItem.InvID =" & Val(txtVchNo.Tag) & " Order by ItemCode " '(sl.no. changed to slno to solve reconcilation Problem
            End If

            ' Every parameter is added to this single list, which is handed unchanged to whichever
            ' of the designer or viewer path runs.
            Dim reportParameters As New List(Of ReportParameter)

            reportParameters.Add(ReportParameter("CompanyName", mdlMain.DCSApp.CompanyName))
            reportParameters.Add(ReportParameter("CompanyAddress", DCSApp.Address))
            reportParameters.Add(ReportParameter("ReportName", mytrans.MVchType))

            ' ReportCriteria is a fixed literal, not derived from the bill.
            reportParameters.Add(ReportParameter("ReportCriteria", "criteria"))
            reportParameters.Add(ReportParameter("Party", txtpartySearch.Text.ToString))
            reportParameters.Add(ReportParameter("GStType", dgv.GetValue(cSRate3Per).ToString))

            reportParameters.Add(ReportParameter("PartyCode", txtpartySearch.Text.ToString))
            reportParameters.Add(ReportParameter("MobileNo", txtMobileNo.Text.ToString))
            reportParameters.Add(ReportParameter("email", ""))
            reportParameters.Add(ReportParameter("PARTYGSTIN", txtGSTNo.Text.ToString))
            reportParameters.Add(ReportParameter("StateCode", cmbStateCode.ItemData(cmbStateCode.SelectedIndex).ToString))
            reportParameters.Add(ReportParameter("StateName", cmbStateCode.Text.ToString))

            reportParameters.Add(ReportParameter("BillType", cmbBillType.Text.ToString))

            reportParameters.Add(ReportParameter("PriceList", ""))
            reportParameters.Add(ReportParameter("Costcentre", cmbCostCentre.Text))
            reportParameters.Add(ReportParameter("AGENT", ""))
            reportParameters.Add(ReportParameter("InvNo", txtvchnoPrefix.Text & txtVchNo.Text))
            ' The prefixed invoice number is encoded once per parameter, and the same encoded text
            ' feeds both the header and the footer barcode parameters.
            Dim BarCode1 As Code128
            BarCode1 = New Code128

            reportParameters.Add(ReportParameter("InvNoBarcodeH", BarCode1.Encode(txtvchnoPrefix.Text & txtVchNo.Text)))
            reportParameters.Add(ReportParameter("InvNoBarcodeF", BarCode1.Encode(txtvchnoPrefix.Text & txtVchNo.Text)))
            reportParameters.Add(ReportParameter("InvDate", dtpVchDate.Text))
            ' BillTime is the clock time at the moment of printing, not a time stored with the
            ' bill.
            reportParameters.Add(ReportParameter("BillTime", DateTime.Now.ToShortTimeString.ToString))
            reportParameters.Add(ReportParameter("MOP", cmbMOP.Text))
            reportParameters.Add(ReportParameter("Taxmode", cmbTaxMode.Text))
            reportParameters.Add(ReportParameter("SalesMan", cmbStaff.Text))
            ' Totals are read from dgv by fixed column index: 1 quantity, 4 gross, 9 item
            ' discount, 10 taxable, 11 non-taxable, 12 tax, 13 to 15 CGST/SGST/IGST, 19 flood cess
            ' and 20 net. Any change to that grid's column layout must keep these positions.
            reportParameters.Add(ReportParameter("QtyTotal", FormatAmt(dgv.GetValue(1).ToString, "")))
            reportParameters.Add(ReportParameter("GrossAmt", FormatAmt(dgv.GetValue(4).ToString, "")))
            reportParameters.Add(ReportParameter("ItemDiscountTotal", FormatAmt(dgv.GetValue(9).ToString, "")))
            reportParameters.Add(ReportParameter("TaxAmt", FormatAmt(dgv.GetValue(12).ToString, "")))
            reportParameters.Add(ReportParameter("Taxable", FormatAmt(dgv.GetValue(10).ToString, "")))
            reportParameters.Add(ReportParameter("NonTaxable", FormatAmt(dgv.GetValue(11).ToString, "")))
            reportParameters.Add(ReportParameter("CGSTTotal", FormatAmt(dgv.GetValue(13).ToString, "")))
            reportParameters.Add(ReportParameter("SGSTTotal", FormatAmt(dgv.GetValue(14).ToString, "")))
            reportParameters.Add(ReportParameter("IGSTTotal", FormatAmt(dgv.GetValue(15).ToString, "")))
            reportParameters.Add(ReportParameter("FloodCessTot", FormatAmt(dgv.GetValue(19).ToString, "")))
            reportParameters.Add(ReportParameter("NetAmount", FormatAmt(dgv.GetValue(20).ToString, "")))
            reportParameters.Add(ReportParameter("OtherExpense", txtOtherExpense.Text))
            reportParameters.Add(ReportParameter("UserNarration", txtNarration.Text))
            reportParameters.Add(ReportParameter("DiscPer", txtDiscper.Text))
            ' Val reads the leading number in the text, so "12.5abc" prints as 12.5 and text with
            ' no leading digits prints as 0.
            reportParameters.Add(ReportParameter("Discount", FormatAmt(Val(txtDiscAmount.Text.ToString), "")))
            reportParameters.Add(ReportParameter("CashDiscount", FormatAmt(Val(txtCashDiscount.Text.ToString), "")))
            reportParameters.Add(ReportParameter("RoundOFF", txtRoundOff.Text))
            reportParameters.Add(ReportParameter("EffectiveDate", DtpEffectiveDate.Text))
            reportParameters.Add(ReportParameter("RefNo", txtRefNo.Text))

            ' BillAmt and ReturnAmt both take the balance label text unformatted.
            reportParameters.Add(ReportParameter("BillAmt", lblBalance.Text()))
            reportParameters.Add(ReportParameter("ReturnAmt", lblBalance.Text()))

            reportParameters.Add(ReportParameter("DeliveryDetails", txtDeliveryDetail.Text))
            reportParameters.Add(ReportParameter("DespatchDetails", txtDespatchDetail.Text))
            reportParameters.Add(ReportParameter("termsOfDelivery", txtTermsofDelivery.Text))
            reportParameters.Add(ReportParameter("Outstanding", GetOutstandingAmount))
            reportParameters.Add(ReportParameter("CustomerPoints", GetCustomerPoints))
            reportParameters.Add(ReportParameter("UserName", DCSApp.UserName))

            ' One row is left out of the item grid's count, so a grid showing 6 rows gives a total
            ' of "5".
            reportParameters.Add(ReportParameter("SlNoTot", CStr(DGVItem.RowCount - 1)))

            ' Unlike the index-based totals above, this column value goes through Val before
            ' formatting.
            reportParameters.Add(ReportParameter("Savings", FormatAmt(Val(dgv.GetValue(cSRate4Per).ToString), "")))


            ' blnData records whether a cash-desk row was found. When it is False, the block below
            ' adds the same parameter names with zero values, so the report receives the full set
            ' of payment parameters either way.
            Dim blnData As Boolean = False
            'To check for credit card dedections start

            If mytrans.BLNCASHDESK = True Then
                Dim drr As New sqlControl
                ' The payment split is looked up by both voucher type and invoice ID, so bills of
                ' different voucher types that share an ID do not mix.
                drr.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                If Not drr.eof Then
                    reportParameters.Add(ReportParameter("CardAmount", Format(Val(drr.Item("CardAmount")), mdlMain.DCSApp.GBizAmt)))
                    reportParameters.Add(ReportParameter("CardNotes", Format(Val(drr.Item("CardNotes")), mdlMain.DCSApp.GBizAmt)))
                    reportParameters.Add(ReportParameter("CreditAmount", Format(Val(drr.Item("CreditAmount")), mdlMain.DCSApp.GBizAmt)))

                    reportParameters.Add(ReportParameter("BankTransferAmount", Format(Val(drr.Item("BankTransferAmount")), mdlMain.DCSApp.GBizAmt)))
                    reportParameters.Add(ReportParameter("ChequeAmount", Format(Val(drr.Item("ChequeAmount")), mdlMain.DCSApp.GBizAmt)))
                    reportParameters.Add(ReportParameter("WalletsAmount", Format(Val(drr.Item("WalletsAmount")), mdlMain.DCSApp.GBizAmt)))

                    reportParameters.Add(ReportParameter("Cash", Format(Val(drr.Item("Cash")), mdlMain.DCSApp.GBizAmt)))
                    ' The stored balance is printed with its sign flipped, so a stored 50 shows as
                    ' -50 and a stored -50 shows as 50.
                    reportParameters.Add(ReportParameter("BalanceAmount", Format(Val(drr.Item("BalanceAmount")) * -1, mdlMain.DCSApp.GBizAmt)))
                    blnData = True
                End If
            End If

            If blnData = False Then
                reportParameters.Add(ReportParameter("CardAmount", Format(Val(0), mdlMain.DCSApp.GBizAmt)))
                ' CardNotes is passed as a bare 0 here rather than through the amount format used
                ' for the other defaults.
                reportParameters.Add(ReportParameter("CardNotes", 0))
                reportParameters.Add(ReportParameter("CreditAmount", Format(Val(0), mdlMain.DCSApp.GBizAmt)))

                reportParameters.Add(ReportParameter("BankTransferAmount", Format(Val(0), mdlMain.DCSApp.GBizAmt)))
                reportParameters.Add(ReportParameter("ChequeAmount", Format(Val(0), mdlMain.DCSApp.GBizAmt)))
                reportParameters.Add(ReportParameter("WalletsAmount", Format(Val(0), mdlMain.DCSApp.GBizAmt)))

                reportParameters.Add(ReportParameter("Cash", Format(Val(0), mdlMain.DCSApp.GBizAmt)))
                reportParameters.Add(ReportParameter("BalanceAmount", Format(Val(0), mdlMain.DCSApp.GBizAmt)))
            End If

            reportParameters.Add(ReportParameter("TaxSplit", GetTaxSplitString))


            ' Values outside 1 to 10 add no PrintCopy parameter at all.
            Select Case PrintCopy
                Case 1 : reportParameters.Add(ReportParameter("PrintCopy", "Original"))
                Case 2 : reportParameters.Add(ReportParameter("PrintCopy", "Duplicate"))
                Case 3 : reportParameters.Add(ReportParameter("PrintCopy", "Triplicate"))
                Case 4 : reportParameters.Add(ReportParameter("PrintCopy", "Quadruplicate"))
                Case 5 : reportParameters.Add(ReportParameter("PrintCopy", "Quintuplicate"))
                Case 6 : reportParameters.Add(ReportParameter("PrintCopy", "Sextuplicate"))
                Case 7 : reportParameters.Add(ReportParameter("PrintCopy", "Septuplicate"))
                Case 8 : reportParameters.Add(ReportParameter("PrintCopy", "Octuplicate"))
                Case 9 : reportParameters.Add(ReportParameter("PrintCopy", "Nonuplicate"))
                Case 10 : reportParameters.Add(ReportParameter("PrintCopy", "Decuplicate"))
            End Select

            ' The words are built from the same balance label that gated printing at the top.
            Dim nc As New DcsDll.NoConversion
            Dim dNetAmountdbl As Double = Val(lblBalance.Text)
            Dim inwords As String = nc.NoConvertion(dNetAmountdbl, True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)

            ' Replace makes a single pass. Two spaces become one, but three spaces become two,
            ' because only non-overlapping pairs are replaced.
            reportParameters.Add(ReportParameter("InWords", inwords.Replace("  ", " ")))

            ' The designer receives the SQL text itself, while the viewer path below first opens a
            ' connection with it.
            If blnOpenDesigner Then
                rd = New frmReportDesigner
                rd.Show()
                Await rd.LoadWindow(StrPrint, "Sales", mytrans.MVchTypeID, ReportName, True, reportParameters, "", DGVItem.Rows.Count)
                rd.Focus()
            Else

                ' The query runs before the viewer is shown, so a failing query reaches the Catch
                ' without opening the viewer.
                cn = New sqlControl
                cn.Open(StrPrint)
                rv = New frmReportViewer
                rv.rpt.ProcessingMode = ProcessingMode.Local
                rv.MdiParent = frmMDIParent
                ' The viewer goes through a Form variable for DockChildForm. It is then assigned
                ' back, so rv refers to whatever r holds after docking.
                Dim r As Form = rv
                Call DockChildForm(r, "full")
                rv = r
                ' The width is set after docking, so it is the value in effect when the form is
                ' shown.
                rv.Width = 936

                rv.Show()

                ' The form's print confirmation, immediate-print and preview flags and the
                ' test-print flag are all passed along. The returned LocalReport is checked below
                ' before any export or print.
                Dim localReport As LocalReport = rv.LoadReport(FileName, ReportName, cn, "Sales", mytrans.MVchTypeID, reportParameters, mytrans.BLNPRINTCONFIRMATION, mytrans.BLNPRINTIMMEDIATELY, mytrans.BLNSHOWPREVIEW, blnTestPrint, DGVItem.Rows.Count)
                rv.Focus()

                ' This reads as (strExportType = "Printer") = False, so any export type other than
                ' "Printer" takes the export branch.
                If strExportType = "Printer" = False Then 'Export for PDF, Word and Excel
                    ' Mid from Len-3 takes the last four characters, so "bill.pdf" gives ".PDF"
                    ' after ToUpper. And binds tighter than Or, so each type is paired with its
                    ' own extension, and a name such as "bill.docx" ends in "DOCX" and is not
                    ' exported.
                    If strExportType = "PDF" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".PDF" Or strExportType = "Word" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".DOC" Or strExportType = "Excel" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".XLS" Then 'Export only to valid files

                        ' A report with no data sources or no report path is silently skipped,
                        ' with no export and no message.
                        If localReport.DataSources.Count = 0 Then
                        ElseIf localReport.ReportPath = Nothing Then
                        Else

                            Dim blnReporttoprinter As Long
                            Dim intcount As Long

                            ' With the limit at 0, the first failure sets intcount to 1 and goes
                            ' straight to the prompt. A Yes sets the limit to 2, and if the retry
                            ' also fails, intcount reaches 2, which is not below 2, so the user is
                            ' asked again.
                            blnReporttoprinter = 0

AutoPrintAgain:
                            If rv.ExportToFile(strOutputFile, strExportType) Then
                            Else
                                intcount = intcount + 1
                                ' Each failure asks the user. A Yes sets blnReporttoprinter one
                                ' above intcount, so exactly one more attempt is made before the
                                ' prompt is shown again.
                                If intcount < blnReporttoprinter Then
                                    GoTo AutoPrintAgain
                                Else
                                    If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        blnReporttoprinter = intcount + 1
                                        GoTo AutoPrintAgain
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' When immediate printing is off, nothing is sent to the printer here and the
                    ' bill stays in the viewer shown above.
                    If (mytrans.BLNPRINTIMMEDIATELY) Then
                        ' The same guards as the export branch apply: no data sources or no report
                        ' path means nothing is printed.
                        If localReport.DataSources.Count = 0 Then
                        ElseIf localReport.ReportPath = Nothing Then
                        Else

                            Dim blnReporttoprinter As Long
                            Dim intcount As Long

                            blnReporttoprinter = 0

AutoPrintRetry:
                            If rv.PrintReport() Then
                            Else
                                intcount = intcount + 1
                                ' Same counting as the export loop: each failure asks the user,
                                ' and a Yes allows one more attempt.
                                If intcount < blnReporttoprinter Then
                                    GoTo AutoPrintRetry
                                Else
                                    If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        blnReporttoprinter = intcount + 1
                                        GoTo AutoPrintRetry
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors from the queries, the parameter reads or the export and print calls all end
            ' here as an information box.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function
#End Region

End Class
