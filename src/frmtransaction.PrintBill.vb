' Builds and outputs the printed bill for the voucher open on the form. It checks that a bill is
' loaded, then builds a line-item SQL query that returns either raw detail rows or rows merged per
' item. It also collects header, totals, payment-split, copy-label and amount-in-words report
' parameters from the form's controls, the dgv totals grid and the database. The query and
' parameters then go one of two ways: to the report designer, or into a report viewer that prints
' or exports the report. The shared form fields rv, rd, mytrans, dgv and DGVItem carry state
' through the call, and txtVchNo.Tag supplies the invoice id that every query filters on.
Imports System.Math
Imports ZensaNo.transactions
Imports Microsoft.Reporting.WinForms
Imports BarcodeFree
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports System.Web

Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

#Region "Print"

    ''' <summary>
    ''' blnOpenDesigner sends the work to the designer instead of printing, and strExportType picks
    ''' between the printer and a file export to strOutputFile. PrintCopy (1 to 10) selects the copy
    ''' label shown on the bill.
    ''' </summary>
    Private Async Function PrintBill(ByVal blnOpenDesigner As Boolean, ByVal FileName As String, ByVal ReportName As String, ByVal blnTestPrint As Boolean, Optional ByVal strExportType As String = "Printer", Optional ByVal strOutputFile As String = "", Optional ByVal PrintCopy As Integer = 1) As Task

        rv = New frmReportViewer()

        Try

            ' Val returns 0 for empty or non-numeric text as well as for "0.00", so a form with no
            ' bill loaded stops here before any query runs.
            If Val(lblBalance.Text) = 0 Then
                MsgBox("Please open a valid bill and take test print", MsgBoxStyle.Critical)
                Exit Function
            End If

            Dim strSql As String
            Dim cnt As sqlControl = New sqlControl
            ' The flag selects between listing every saved detail row and merging duplicate lines.
            ' Both queries alias StrDetailTableName as tblSalesItem, so the same column names
            ' reach the report either way.
            If mytrans.blnSummariseDuplicateItemsInPrint = False Then

                ' This is the per-row query, filtered by the invoice id held in txtVchNo.Tag and
                ' kept in entry order by SlNo. Amount columns pass through FormatSQL and are
                ' renamed back to their plain names.
                strSql = "SELECT    tblSalesItem.SlNo, HSNcode, tblItemMaster.ItemCode, tblItemMaster.ItemName, tblItemMaster.ItemNameUniCode, tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, tblCategories.Category, tblManufacturer.MnfName, tblSalesItem.Qty, tblSalesItem.Free, tblSalesItem.Unit," & FormatSQL("tblSalesItem.Rate") & " as Rate, tblSalesItem.TaxPer, " & " " & FormatSQL("tblSalesItem.GrossAmount") & "  as GrossAmount," & FormatSQL("tblSalesItem.TaxAmount") & "  as TaxAmount," & FormatSQL("tblSalesItem.Discount") & " as Discount  , " & "tblSalesItem.MRP" & " as MRP, tblSalesItem.ItemDiscountPer,tblSalesItem.ItemDiscount," & FormatSQL("tblSalesItem.ITaxableAmount") & " as ITaxableAmount," & FormatSQL("tblSalesItem.INetAmount") & " as INetAmount, tblSalesItem.CGSTTaxPer, " & FormatSQL("tblSalesItem.CGSTTaxAmt") & " as CGSTTaxAmt, tblSalesItem.SGSTTaxPer, " & FormatSQL("tblSalesItem.SGSTTaxAmt") & " as SGSTTaxAmt, tblSalesItem.IGSTTaxPer, " & FormatSQL("tblSalesItem.IGSTTaxAmt") & " as IGSTTaxAmt, tblSalesItem.iRateDiscPer," & FormatSQL("tblSalesItem.iRateDiscount") & " as iRateDiscount, tblSalesItem.InvID" & " FROM       " & StrDetailTableName & " AS     tblSalesItem INNER JOIN tblItemMaster ON tblSalesItem.ItemId = tblItemMaster.ItemID INNER JOIN tblManufacturer ON tblItemMaster.MNFID = tblManufacturer.MnfID INNER JOIN tblCategories ON tblItemMaster.CategoryID = tblCategories.CategoryID left OUTER JOIN tblHSNCode on tblItemMaster.HSNID = tblHSNCode.HSNID Where InvID=" & Val(txtVchNo.Tag) & " Order by SLNo"

            Else

                ' Rows that match on item, batch, expiry, unit, rate, MRP and every tax and
                ' discount percentage are merged, with quantities and amounts summed. For example,
                ' an item entered twice at rate 10 with qty 2 and qty 3 prints as one line with
                ' qty 5, but the same item at rate 12 stays a separate line. ROW_NUMBER renumbers
                ' slno by ItemCode. The InvID filter sits in HAVING, which works because InvID is
                ' also a grouping column.
                strSql = "SELECT  ROW_NUMBER() OVER (ORDER BY dbo.tblItemMaster.ItemCode) AS slno , dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry, dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, SUM(tblSalesItem.Qty) AS Qty, SUM(tblSalesItem.Free) AS Free, tblSalesItem.Unit, tblSalesItem.Rate AS Rate, tblSalesItem.TaxPer,  " & FormatSQL("sum(tblSalesItem.GrossAmount)") & "  as GrossAmount," & FormatSQL("SUM(tblSalesItem.TaxAmount)") & " AS TaxAmount," & FormatSQL("SUM(tblSalesItem.Discount)") & " AS Discount," & FormatSQL(" tblSalesItem.MRP") & " as MRP," & FormatSQL(" tblSalesItem.ItemDiscountPer") & " as ItemDiscountPer," & FormatSQL(" SUM(tblSalesItem.ItemDiscount)") & " AS ItemDiscount," & FormatSQL("SUM(tblSalesItem.ITaxableAmount)") & " AS ITaxableAmount," & FormatSQL(" SUM(tblSalesItem.INetAmount)") & " AS INetAmount, tblSalesItem.CGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.CGSTTaxAmt)") & " AS CGSTTaxAmt, tblSalesItem.SGSTTaxPer," & FormatSQL(" SUM(tblSalesItem.SGSTTaxAmt)") & " AS SGSTTaxAmt, " & "tblSalesItem.IGSTTaxPer, " & FormatSQL("SUM(tblSalesItem.IGSTTaxAmt)") & " AS IGSTTaxAmt, tblSalesItem.iRateDiscPer, " & FormatSQL("SUM(tblSalesItem.iRateDiscount)") & " AS iRateDiscount, tblSalesItem.InvID FROM       " & StrDetailTableName & " AS  tblSalesItem INNER JOIN dbo.tblItemMaster ON tblSalesItem.ItemId = dbo.tblItemMaster.ItemID INNER JOIN dbo.tblManufacturer ON dbo.tblItemMaster.MNFID = dbo.tblManufacturer.MnfID INNER JOIN dbo.tblCategories ON dbo.tblItemMaster.CategoryID = dbo.tblCategories.CategoryID LEFT OUTER JOIN dbo.tblHSNCode ON dbo.tblItemMaster.HSNID = dbo.tblHSNCode.HSNID " & "GROUP BY dbo.tblHSNCode.HSNCODE, dbo.tblItemMaster.ItemCode, dbo.tblItemMaster.ItemName, dbo.tblItemMaster.ItemNameUniCode, dbo.tblItemMaster.ItemCodeUniCode, tblSalesItem.BatchCode, tblSalesItem.Expiry,  dbo.tblCategories.Category, dbo.tblManufacturer.MnfName, tblSalesItem.Unit, tblSalesItem.Rate, tblSalesItem.TaxPer, tblSalesItem.MRP, tblSalesItem.ItemDiscountPer, tblSalesItem.CGSTTaxPer, tblSalesItem.SGSTTaxPer,  tblSalesItem.IGSTTaxPer, tblSalesItem.iRateDiscPer, tblSalesItem.InvID HAVING tblSalesItem.InvID =" & Val(txtVchNo.Tag) & " Order by ItemCode "

            End If


            Dim paramList As New List(Of ReportParameter)
            paramList.Add(ReportParameter("CompanyName", DCSApp.CompanyName))
            paramList.Add(ReportParameter("CompanyAddress", DCSApp.Address))

            paramList.Add(ReportParameter("ReportName", mytrans.MVchType))
            paramList.Add(ReportParameter("ReportCriteria", "criteria"))
            paramList.Add(ReportParameter("Party", txtpartyName.Text.ToString))
            ' dgv is read either by named column constants or by fixed positions (1, 4, 9 to 15
            ' below), so reordering that grid's columns changes which totals print under which
            ' parameter.
            paramList.Add(ReportParameter("GStType", dgv.GetValue(cSGST).ToString))
            paramList.Add(ReportParameter("PartyCode", txtpartySearch.Text.ToString))
            paramList.Add(ReportParameter("MobileNo", txtMobileNo.Text.ToString))
            paramList.Add(ReportParameter("email", txtEmail.Text.ToString))
            paramList.Add(ReportParameter("PartyAddress", txtpartyAddress.Text.ToString))
            paramList.Add(ReportParameter("PARTYGSTIN", txtGSTNo.Text.ToString))
            paramList.Add(ReportParameter("StateCode", cmbStateCode.ItemData(cmbStateCode.SelectedIndex).ToString))
            paramList.Add(ReportParameter("StateName", cmbStateCode.Text.ToString))
            paramList.Add(ReportParameter("BillType", cmbBillType.Text.ToString))
            paramList.Add(ReportParameter("PriceList", cmbPriceList.Text.ToString))
            paramList.Add(ReportParameter("Costcentre", cmbCostCentre.Text))
            paramList.Add(ReportParameter("AGENT", cmbagent.Text))
            paramList.Add(ReportParameter("InvNo", txtvchnoPrefix.Text & txtVchNo.Text))
            ' Both barcode parameters carry the same Code128 encoding of prefix plus voucher
            ' number, one for the header and one for the footer.
            Dim objBarcode As Code128 = New Code128()
            paramList.Add(ReportParameter("InvNoBarcodeH", objBarcode.Encode(txtvchnoPrefix.Text & txtVchNo.Text)))
            paramList.Add(ReportParameter("InvNoBarcodeF", objBarcode.Encode(txtvchnoPrefix.Text & txtVchNo.Text)))

            paramList.Add(ReportParameter("InvDate", dtpVchDate.Text))
            paramList.Add(ReportParameter("BillTime", dtpVchTime.Text))
            paramList.Add(ReportParameter("MOP", cmbMOP.Text))
            paramList.Add(ReportParameter("Taxmode", cmbTaxMode.Text))
            paramList.Add(ReportParameter("SalesMan", cmbStaff.Text))
            paramList.Add(ReportParameter("QtyTotal", FormatAmt(dgv.GetValue(1).ToString, "")))
            paramList.Add(ReportParameter("GrossAmt", FormatAmt(dgv.GetValue(4).ToString, "")))
            paramList.Add(ReportParameter("ItemDiscountTotal", FormatAmt(dgv.GetValue(9).ToString, "")))
            paramList.Add(ReportParameter("TaxAmt", FormatAmt(dgv.GetValue(12).ToString, "")))
            paramList.Add(ReportParameter("Taxable", FormatAmt(dgv.GetValue(10).ToString, "")))
            paramList.Add(ReportParameter("NonTaxable", FormatAmt(dgv.GetValue(11).ToString, "")))

            paramList.Add(ReportParameter("CGSTTotal", FormatAmt(dgv.GetValue(13).ToString, "")))
            paramList.Add(ReportParameter("SGSTTotal", FormatAmt(dgv.GetValue(14).ToString, "")))
            paramList.Add(ReportParameter("IGSTTotal", FormatAmt(dgv.GetValue(15).ToString, "")))
            paramList.Add(ReportParameter("FloodCessTot", FormatAmt(dgv.GetValue(ctax).ToString, "")))
            paramList.Add(ReportParameter("NetAmount", FormatAmt(dgv.GetValue(cIGST).ToString, "")))


            paramList.Add(ReportParameter("OtherExpense", txtOtherExpense.Text))
            paramList.Add(ReportParameter("UserNarration", txtNarration.Text))
            paramList.Add(ReportParameter("DiscPer", txtDiscper.Text))
            paramList.Add(ReportParameter("Discount", FormatAmt(Val(txtDiscAmount.Text.ToString), "")))
            paramList.Add(ReportParameter("CashDiscount", FormatAmt(Val(txtCashDiscount.Text.ToString), "")))

            paramList.Add(ReportParameter("RoundOFF", txtRoundOff.Text))
            paramList.Add(ReportParameter("EffectiveDate", DtpEffectiveDate.Text))
            paramList.Add(ReportParameter("RefNo", txtRefNo.Text))
            ' BillAmt and ReturnAmt both take the balance label text as displayed, without
            ' FormatAmt.
            paramList.Add(ReportParameter("BillAmt", lblBalance.Text))
            paramList.Add(ReportParameter("ReturnAmt", lblBalance.Text))
            paramList.Add(ReportParameter("DeliveryDetails", txtDeliveryDetail.Text))
            paramList.Add(ReportParameter("DespatchDetails", txtDespatchDetail.Text))
            paramList.Add(ReportParameter("termsOfDelivery", txtTermsofDelivery.Text))
            paramList.Add(ReportParameter("Outstanding", GetOutstandingAmount()))
            paramList.Add(ReportParameter("CustomerPoints", GetCustomerPoints()))
            paramList.Add(ReportParameter("UserName", DCSApp.UserName))
            ' The last row of DGVItem is excluded from the line count, so a grid with 6 rows
            ' reports 5 items.
            paramList.Add(ReportParameter("SlNoTot", (DGVItem.RowCount - 1)))
            paramList.Add(ReportParameter("Savings", FormatAmt(Val(dgv.GetValue(cNetAmount).ToString), "")))
            Dim BLNCASHDESK As Boolean = False
            ' Payment-split amounts come from the cash-desk table only when the voucher type uses
            ' the cash desk and a row exists for this voucher type and invoice.
            If mytrans.BLNCASHDESK Then
                Dim cnt2 As New sqlControl()
                cnt2.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))

                If Not cnt2.eof Then
                    paramList.Add(ReportParameter("CardAmount", Format(Val(cnt2.Item("CardAmount")), DCSApp.GBizAmt)))
                    paramList.Add(ReportParameter("CardNotes", Format(Val(cnt2.Item("CardNotes")), DCSApp.GBizAmt)))
                    paramList.Add(ReportParameter("CreditAmount", Format(Val(cnt2.Item("CreditAmount")), DCSApp.GBizAmt)))
                    paramList.Add(ReportParameter("BankTransferAmount", Format(Val(cnt2.Item("BankTransferAmount")), DCSApp.GBizAmt)))
                    paramList.Add(ReportParameter("ChequeAmount", Format(Val(cnt2.Item("ChequeAmount")), DCSApp.GBizAmt)))
                    paramList.Add(ReportParameter("WalletsAmount", Format(Val(cnt2.Item("WalletsAmount")), DCSApp.GBizAmt)))
                    paramList.Add(ReportParameter("Cash", Format(Val(cnt2.Item("Cash")), DCSApp.GBizAmt)))
                    ' The stored balance is negated for display, so a stored -50 prints as 50
                    ' formatted with DCSApp.GBizAmt.
                    paramList.Add(ReportParameter("BalanceAmount", Format(Val(cnt2.Item("BalanceAmount")) * (-1), DCSApp.GBizAmt)))
                    BLNCASHDESK = True
                End If

            End If
            ' This fallback runs when the cash desk is off or no cash-desk row was found, so the
            ' report always receives the same set of payment parameter names. Here CardNotes is
            ' passed as a raw 0 rather than a formatted amount.
            If Not BLNCASHDESK Then

                paramList.Add(ReportParameter("CardAmount", Format(Val(0), DCSApp.GBizAmt)))
                paramList.Add(ReportParameter("CardNotes", 0))
                paramList.Add(ReportParameter("CreditAmount", Format(Val(0), DCSApp.GBizAmt)))
                paramList.Add(ReportParameter("BankTransferAmount", Format(Val(0), DCSApp.GBizAmt)))
                paramList.Add(ReportParameter("ChequeAmount", Format(Val(0), DCSApp.GBizAmt)))
                paramList.Add(ReportParameter("WalletsAmount", Format(Val(0), DCSApp.GBizAmt)))
                paramList.Add(ReportParameter("Cash", Format(Val(0), DCSApp.GBizAmt)))
                paramList.Add(ReportParameter("BalanceAmount", Format(Val(0), DCSApp.GBizAmt)))
            End If
            paramList.Add(ReportParameter("TaxSplit", GetTaxSplitString))

            'takes care of print copy
            Select Case PrintCopy
                ' Only copy numbers 1 to 10 add a PrintCopy parameter; any other value adds none.
                Case 1
                    paramList.Add(ReportParameter("PrintCopy", "Original"))
                Case 2
                    paramList.Add(ReportParameter("PrintCopy", "Duplicate"))
                Case 3
                    paramList.Add(ReportParameter("PrintCopy", "Triplicate"))
                Case 4
                    paramList.Add(ReportParameter("PrintCopy", "Quadruplicate"))
                Case 5
                    paramList.Add(ReportParameter("PrintCopy", "Quintuplicate"))
                Case 6
                    paramList.Add(ReportParameter("PrintCopy", "Sextuplicate"))
                Case 7
                    paramList.Add(ReportParameter("PrintCopy", "Septuplicate"))
                Case 8
                    paramList.Add(ReportParameter("PrintCopy", "Octuplicate"))
                Case 9
                    paramList.Add(ReportParameter("PrintCopy", "Nonuplicate"))
                Case 10
                    paramList.Add(ReportParameter("PrintCopy", "Decuplicate"))
            End Select

            Dim nc As New DcsDll.NoConversion()
            ' The balance is converted to words using the major and minor currency names. Replace
            ' collapses each pair of spaces once, so a run of three spaces still leaves two.
            Dim capit As String = nc.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)
            paramList.Add(ReportParameter("InWords", capit.Replace("  ", " ")))

            ' The designer receives the SQL text and the parameter list rather than an opened
            ' result set, and the method returns without opening a viewer.
            If blnOpenDesigner = True Then

                rd = New frmReportDesigner()
                rd.Show()

                Await rd.LoadWindow(strSql, "Sales", mytrans.MVchTypeID, ReportName, True, paramList, "", DGVItem.Rows.Count)
                rd.Focus()
                Exit Function

            End If

            ' Only the viewer path opens the query; the open sqlControl is handed to LoadReport as
            ' the report's data.
            cnt = New sqlControl()
            cnt.Open(strSql)

            rv = New frmReportViewer()

            rv.rpt.ProcessingMode = ProcessingMode.Local
            rv.MdiParent = frmMDIParent
            ' The viewer is docked as an MDI child first, and its width is then set to 936.
            DockChildForm(rv, "full")

            rv.Width = 936
            rv.Show()

            ' LoadReport receives the voucher type's confirmation, print-immediately and preview
            ' flags plus the test-print flag and grid row count, and returns the LocalReport used
            ' by the checks below.
            Dim LRPT As LocalReport = rv.LoadReport(FileName, ReportName, cnt, "Sales", mytrans.MVchTypeID, paramList, mytrans.BLNPRINTCONFIRMATION, mytrans.BLNPRINTIMMEDIATELY, mytrans.BLNSHOWPREVIEW, blnTestPrint, DGVItem.Rows.Count)
            rv.Focus()

            ' "Printer" is the default, so callers that pass no export type print the bill.
            If strExportType = "Printer" Then

                ' Without print-immediately, nothing is sent to the printer here, and the output
                ' is whatever LoadReport did with the preview and confirmation flags.
                If mytrans.BLNPRINTIMMEDIATELY = True Then

                    ' Comparing a String with Nothing in VB treats Nothing as an empty string, so
                    ' an empty report path also skips printing. And evaluates both sides.
                    If LRPT.DataSources.Count > 0 And LRPT.ReportPath <> Nothing Then

                        Dim intAdditionCounter As Long = 0
                        Dim intPntCounter As Long

                        ' This retries until PrintReport returns True. After each failure it asks
                        ' whether to try again.
                        While rv.PrintReport = False


                            ' The counter counts failed attempts from 1 upward; intPntCounter
                            ' starts at 0 as a Long default.
                            intPntCounter += 1

                            If intPntCounter > intAdditionCounter Then

                                If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then

                                    ' Setting the allowance to the current count means the very
                                    ' next failure exceeds it again. First failure: 1 > 0, ask;
                                    ' Yes sets 1. Second failure: 2 > 1, ask again.
                                    intAdditionCounter = intPntCounter

                                Else

                                    ' Answering No abandons printing with no further message, and
                                    ' the viewer stays open.
                                    Exit While

                                End If

                            End If

                        End While

                    End If

                End If

            Else

                ' The last four characters of the path must match the type, as in "bill.pdf" with
                ' length 8 giving Mid from 5 for 4 giving ".pdf". ".docx" and ".xlsx" end in
                ' "docx" and "xlsx" and do not match, so nothing is exported. A path shorter than
                ' four characters makes Mid's start position less than 1, which raises an
                ' exception that the Catch below shows.
                If (strExportType = "PDF" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper() = ".PDF") Or (strExportType = "Word" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper() = ".DOC") Or (strExportType = "Excel" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper() = ".XLS") Then

                    If LRPT.DataSources.Count > 0 And LRPT.ReportPath <> Nothing Then

                        Dim intAdditionCounter As Long = 0
                        Dim intPntCounter As Long

                        ' Export uses the same ask-after-every-failure loop as printing, including
                        ' the same prompt text.
                        While rv.ExportToFile(strOutputFile, strExportType) = False

                            intPntCounter += 1

                            If intPntCounter > intAdditionCounter Then

                                If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then

                                    intAdditionCounter = intPntCounter

                                Else

                                    Exit While

                                End If


                            End If

                        End While

                    End If

                End If

            End If

        Catch ex As Exception
            ' Every failure, whether from a query, a parameter or the viewer, ends as an
            ' information message box. The awaited task then completes normally, so callers see no
            ' exception.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Function

#End Region

End Class
