' Prints the cash counter payment bill. ShowWindowsPrint looks up the saved report layout for the
' current voucher type and the selected print scheme, writes it to a local .rdlc file, and then
' calls PrintBill once or once per confirmed copy, depending on the transaction's print flags.
' PrintBill fills report parameters from the form's fields and builds a query over the bills
' linked to this payment. If no layout was found it opens the report designer; otherwise it opens
' a viewer and prints or exports, asking whether to retry after each failure. The test print
' button picks the print path from the selected scheme's item data.
Imports Microsoft.Reporting.WinForms

Partial Public Class frmCashCounter
    Inherits Form

    ''' <summary>
    ''' Always hands BlnTestPrint on to PrintBill, and also lets a test print pass the flag check
    ''' below when no print flag is set.
    ''' </summary>
    Private Async Function ShowWindowsPrint(BlnTestPrint As Boolean) As Task
        Dim blnNoRecord As Boolean
        Dim ReportFileName As String = frmBackupManager.LocalPath("C:\DCSData\Report1.rdlc")
        Dim ReportName As String = cmbPrintScheme1.Text
        Try

            ' The scheme name has its single quotes doubled so that names containing an apostrophe
            ' still match in the SQL string literal.
            rs.Open("Select ReportData from tblreportxml where vchtypeid =" & mytrans.MVchTypeID & " and reportname='" & ReportName.Replace("'", "''") & "'")
            ' A missing layout row sets blnNoRecord, which PrintBill receives as blnOpenDesigner,
            ' so the designer opens instead of the viewer.
            If rs.eof Then
                blnNoRecord = True
            Else
                Dim dtRow = rs.sqlDT.Rows(0)
                ' A NULL ReportData becomes an empty string, so NULL and empty layouts are both
                ' treated as missing.
                Dim strReportString As String = IIf(IsDBNull(dtRow("ReportData")) = True, "", dtRow("ReportData"))

                If strReportString = "" Then
                    blnNoRecord = True
                Else
                    ' The layout is written to ReportFileName each time, and PrintBill then loads
                    ' the report from that file.
                    Dim writer As New IO.StreamWriter(ReportFileName)
                    Await writer.WriteLineAsync(strReportString)
                    writer.Close()
                End If

            End If

            ' Print confirmation is checked first. When it is set, the immediate, preview and test
            ' flags are not consulted.
            If mytrans.BLNPRINTCONFIRMATION Then
                If mytrans.IntPrintCopies < 2 Then
                    Await PrintBill(blnNoRecord, ReportFileName, ReportName, BlnTestPrint)
                Else
                    ' With IntPrintCopies = 3 the user is asked three times, and each accepted
                    ' copy passes its number, so the copies are labelled Original, Duplicate and
                    ' Triplicate.
                    For intcopy = 1 To mytrans.IntPrintCopies
                        If MsgBox("Do you want to print Copy [" & intcopy & "]", vbYesNo + vbQuestion) = vbYes Then
                            Await PrintBill(blnNoRecord, ReportFileName, ReportName, BlnTestPrint, , , intcopy)
                        End If
                    Next
                End If
            ElseIf mytrans.BLNPRINTIMMEDIATELY Or BlnTestPrint Or mytrans.BLNSHOWPREVIEW Then
                If mytrans.IntPrintCopies < 2 Then
                    Await PrintBill(blnNoRecord, ReportFileName, ReportName, BlnTestPrint)
                Else
                    For intcopy = 1 To mytrans.IntPrintCopies
                        If MsgBox("Do you want to print Copy [" & intcopy & "]", vbYesNo + vbQuestion) = vbYes Then
                            Await PrintBill(blnNoRecord, ReportFileName, ReportName, BlnTestPrint, , , intcopy)
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' Errors from the lookup, the file write or the printing are shown to the user and not
            ' rethrown.
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' PrintCopy selects the copy label. strExportType and strOutputFile are used only when
    ''' printing through the viewer.
    ''' </summary>
    Private Async Function PrintBill(ByVal blnOpenDesigner As Boolean, ByVal FileName As String, ByVal ReportName As String, ByVal blnTestPrint As Boolean, Optional ByVal strExportType As String = "Printer", Optional ByVal strOutputFile As String = "", Optional ByVal PrintCopy As Integer = 1) As Task
        Dim rptBill As New frmReportViewer
        Dim Query As String

        Try
            ' A zero total, such as an empty or non-numeric label, stops the method before any
            ' report window opens.
            If Val(lblTotalAmount.Text) = 0 Then MsgBox("Please open a valid bill and take test print", vbCritical) : Exit Try

            Dim rs As New sqlControl
            Dim rs1 As New sqlControl
            ' Reads the InvIds list stored for the payment whose id is kept in txtVchNo.Tag. The
            ' query below uses it.
            rs1.Open("Select InvIds from tblCashPaymentCounter Where Invid = " & Val(txtVchNo.Tag))


            Dim lstparam As New List(Of ReportParameter)
            lstparam.Add(ReportParameter("InvNo", txtVchNo.Text.ToString))
            lstparam.Add(ReportParameter("InvDate", dtpVchDate.Text))
            lstparam.Add(ReportParameter("Costcentre", cboCostCentre.Text))
            lstparam.Add(ReportParameter("SalesMan", cboSalesMan.Text))
            Dim myCode128 As New BarcodeFree.Code128
            ' The same Code128 encoding of the voucher number is passed as both the header and the
            ' footer barcode parameter.
            lstparam.Add(ReportParameter("InvNoBarcodeH", myCode128.Encode(txtVchNo.Text)))
            lstparam.Add(ReportParameter("InvNoBarcodeF", myCode128.Encode(txtVchNo.Text)))
            lstparam.Add(ReportParameter("NetAmount", lblTotalAmount.Text))
            lstparam.Add(ReportParameter("CashDiscount", txtDiscountAmount.Text))
            lstparam.Add(ReportParameter("Cash", txtCashAmount.Text))
            lstparam.Add(ReportParameter("CardAmount", txtCardAmount.Text))
            lstparam.Add(ReportParameter("WalletsAmount", txtWalletAmount.Text))
            lstparam.Add(ReportParameter("OtherAmount", txtOtherPayment.Text))
            lstparam.Add(ReportParameter("CreditAmount", txtbalance.Text))
            lstparam.Add(ReportParameter("RefNo", txtrefNo.Text))
            ' The serial total is one less than the grid's row count, so 5 grid rows give 4.
            lstparam.Add(ReportParameter("SlNoTot", dvgSelectedBill.RowCount - 1))

            ' Bills whose voucher type has ParentID 1 keep a positive amount and all others are
            ' negated, so a 250 bill of another parent type reports -250. The InvIds text is
            ' placed inside one pair of quotes in the IN list.
            Query = "SELECT    InvNo " +
                    ", (case when ParentID = 1 then  BillAmt  else billamt * -1 end ) as BillAmount " +
                    " FROM tblsales , tblVchType " +
                    " Where tblsales.VchTypeID =tblVchType.VchTypeID " +
                    "   and InvID in ('" & rs1("InvIds") & "')"
            rs.Open(Query)


            ' Copies 1 to 10 get a label word. Any other copy number adds no PrintCopy parameter.
            Select Case PrintCopy
                Case 1
                    lstparam.Add(ReportParameter("PrintCopy", "Original"))
                Case 2
                    lstparam.Add(ReportParameter("PrintCopy", "Duplicate"))
                Case 3
                    lstparam.Add(ReportParameter("PrintCopy", "Triplicate"))
                Case 4
                    lstparam.Add(ReportParameter("PrintCopy", "Quadruplicate"))
                Case 5
                    lstparam.Add(ReportParameter("PrintCopy", "Quintuplicate"))
                Case 6
                    lstparam.Add(ReportParameter("PrintCopy", "Sextuplicate"))
                Case 7
                    lstparam.Add(ReportParameter("PrintCopy", "Septuplicate"))
                Case 8
                    lstparam.Add(ReportParameter("PrintCopy", "Octuplicate"))
                Case 9
                    lstparam.Add(ReportParameter("PrintCopy", "Nonuplicate"))
                Case 10
                    lstparam.Add(ReportParameter("PrintCopy", "Decuplicate"))
            End Select


            ' Opens the designer with the query and parameters so a layout can be created for this
            ' voucher type and scheme.
            If blnOpenDesigner Then
                frmReportDesigner = Nothing
                frmReportDesigner.Show()
                Await frmReportDesigner.LoadWindow(Query, "CashCounterPayment", mytrans.MVchTypeID, ReportName, True, lstparam, "", dvgSelectedBill.Rows.Count)
                frmReportDesigner.Focus()
            Else
                ' Reruns the query on a new sqlControl so the viewer gets its own record set.
                rs = New sqlControl
                rs.Open(Query)
                rptBill = New frmReportViewer With {.MdiParent = frmMDIParent}
                mdlMain.DockChildForm(rptBill, "full")
                rptBill.Width = 936
                rptBill.Show()
                Dim rep1 As LocalReport = rptBill.LoadReport(FileName, ReportName, rs, "CashCounterPayment", mytrans.MVchTypeID, lstparam, mytrans.BLNPRINTCONFIRMATION, mytrans.BLNPRINTIMMEDIATELY, mytrans.BLNSHOWPREVIEW, blnTestPrint, dvgSelectedBill.Rows.Count)
                rptBill.Focus()
                If strExportType = "Printer" Then
                    ' Printing is tried only when the loaded report has at least one data source
                    ' and a report path.
                    If (rep1.DataSources.Count <> 0 And rep1.ReportPath <> Nothing) Then
                        Dim i As Long = 0
                        Dim intAttempts As Long
                        ' This retries until PrintReport succeeds. After each failure it asks
                        ' whether to try again.
                        While Not rptBill.PrintReport()
                            intAttempts = intAttempts + 1
                            ' Because i is moved up to intAttempts on each Yes, the prompt comes
                            ' again after the next failure. Only a No ends the loop.
                            If intAttempts > i Then
                                If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", vbQuestion + vbYesNo) = vbYes Then
                                    i = intAttempts
                                Else
                                    Exit While
                                End If
                            End If
                        End While
                    End If
                ElseIf (strExportType = "PDF" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".PDF") _
                            Or (strExportType = "Word" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".DOC") _
                            Or (strExportType = "Excel" And Mid(strOutputFile, Len(strOutputFile) - 3, 4).ToUpper = ".XLS") Then
                    ' Export runs only when the last four characters of the output file match the
                    ' type, so "bill.pdf" with "PDF" exports, while a ".docx" or ".xlsx" name
                    ' matches nothing and nothing is written.
                    If (rep1.DataSources.Count <> 0 And rep1.ReportPath <> Nothing) Then
                        Dim i As Long = 0
                        Dim intAttempts As Long
                        ' Retries the export with the same prompt rule as printing.
                        While Not rptBill.ExportToFile(strOutputFile, strExportType)
                            intAttempts = intAttempts + 1
                            If intAttempts > i Then
                                If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", vbQuestion + vbYesNo) = vbYes Then
                                    i = intAttempts
                                Else
                                    Exit While
                                End If
                            End If
                        End While
                    End If
                End If
            End If
        Catch ex As Exception
            ' Failures are reported as an information box, and the viewer may already be open when
            ' this happens.
            MsgBox(ex.Message, vbInformation)
        End Try
    End Function

    Private Async Sub btnTestPrint1_Click(sender As Object, e As EventArgs) Handles btnTestPrint1.Click
        Try
            ' A scheme with item data 2 opens the print designer, 1 opens the barcode window, and
            ' any other value goes through the report print as a test print.
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then
                FillPrintDetails(False)
                Dim frm As New frmPrintDesigner
                frm.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                frm.Show()
                frm.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then
                Dim ReportName As String = cmbPrintScheme1.Text
                Dim frmBarCode As New frmBarCode With {.MdiParent = frmMDIParent}
                DockChildForm(frmBarCode, "")
                frmBarCode.Show()
                ' Passes the voucher type, the payment id from the Tag, the numeric voucher number
                ' and the scheme name.
                frmBarCode.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), Val(txtVchNo.Text), ReportName)
                frmBarCode.Focus()
            Else
                Await ShowWindowsPrint(True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
