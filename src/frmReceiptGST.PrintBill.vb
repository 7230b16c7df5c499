' Builds a receipt print from the open voucher and routes test prints to the chosen print scheme.
' PrintBill reads item rows by SQL and collects report parameters from form controls, grid totals
' and optional cash-desk amounts. It then either opens the report designer with the query text or
' loads the report viewer with an opened query and tries to print. btnTestPrint1_Click picks a
' designer, a barcode form or ShowWindowsPrint from the selected scheme's item data.
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReceiptGST
    Inherits Form

    ''' <summary>
    ''' Values passed to dgv.GetValue to read the totals printed by PrintBill.
    ''' </summary>
    Enum LinkIDs
        QtyTotal = 1
        GrossAmt = 2
        TaxableAmount = 3
        NonTaxableAmount = 4
        TaxAmount = 5
        CGST = 6
        SGST = 7
        IGST = 8
        VatTotal = 9
        CessAmount = 10
        QtyCompCessAmount = 11
        NetAmount = 12
        GSTType = 13
        INTERSTATE = 14
    End Enum
    ''' <summary>
    ''' blnOpenDesigner chooses the designer path over the viewer path. FileName is used only by the
    ''' viewer, and blnTestPrint is passed on to LoadReport.
    ''' </summary>
    Private Async Function PrintBill(ByVal blnOpenDesigner As Boolean, ByVal FileName As String, ByVal ReportName As String, ByVal blnTestPrint As Boolean) As Task
        Try

            ' Val gives 0 for empty or non-numeric text, so a blank balance label also stops the
            ' print here.
            If Val(lblBalance.Text) = 0 Then
                MsgBox("Please open a valid bill and take test print", vbCritical)
                Exit Function
            End If

            Dim sql As New sqlControl
            ' Selects the voucher's item lines with their ledger names, ordered by SlNo. The
            ' invoice ID comes from txtVchNo.Tag through Val, so a missing tag filters on invID=0.
            ' Discount is a constant 0 column.
            Dim SqlStr As String = "SELECT    tblAccVoucherItem.SlNo, tblLEDGER.LAliasName, tblLEDGER.LName, tblAccVoucherItem.Qty,tblAccVoucherItem.Amount,tblAccVoucherItem.TaxPer, tblAccVoucherItem.TaxAmount, tblAccVoucherItem.ITaxableAmount  ,tblAccVoucherItem.INetAmount as INetAmount, tblAccVoucherItem.CGSTTaxPer, tblAccVoucherItem.CGSTTaxAmt as CGSTTaxAmt, tblAccVoucherItem.SGSTTaxPer, tblAccVoucherItem.SGSTTaxAmt as SGSTTaxAmt, tblAccVoucherItem.IGSTTaxPer, tblAccVoucherItem.IGSTTaxAmt as IGSTTaxAmt,0 as Discount " & _
                "FROM       tblAccVoucherItem AS     tblAccVoucherItem INNER JOIN tblledger ON tblAccVoucherItem.LID = tblLedger.LID where invID=" & Val(txtVchNo.Tag) & " Order by SLNo"

            Dim par As New List(Of ReportParameter)

            par.Add(ReportParameter("CompanyName", DCSApp.CompanyName))
            par.Add(ReportParameter("CompanyAddress", DCSApp.Address))
            par.Add(ReportParameter("ReportName", mytrans.MVchType))
            par.Add(ReportParameter("ReportCriteria", "criteria"))
            par.Add(ReportParameter("Party", txtpartySearch.Text.ToString))
            par.Add(ReportParameter("GStType", dgv.GetValue(13).ToString))
            par.Add(ReportParameter("PartyCode", txtpartySearch.Text.ToString))
            par.Add(ReportParameter("MobileNo", txtMobileNo.Text.ToString))
            par.Add(ReportParameter("email", ""))
            par.Add(ReportParameter("PartyAddress", ""))


            par.Add(ReportParameter("PARTYGSTIN", txtGSTNo.Text.ToString))
            par.Add(ReportParameter("StateCode", cmbStateCode.Text.ToString))
            par.Add(ReportParameter("BillType", cmbBillType.Text.ToString))

            par.Add(ReportParameter("Costcentre", cmbCostCentre.Text))
            par.Add(ReportParameter("LedgerName", cmbLedger.Text))
            par.Add(ReportParameter("LedgerCode", cmbLedger.Text))
            par.Add(ReportParameter("ChequeNumber", txtChequeno.Text))
            par.Add(ReportParameter("IssuingBank", txtBankName.Text))

            ' Prefix and raw number text are joined as typed, so "INV" and "007" give "INV007".
            par.Add(ReportParameter("InvNo", txtvchnoPrefix.Text & txtVchNo.Text))
            par.Add(ReportParameter("InvDate", dtpVchDate.Text))
            par.Add(ReportParameter("BillTime", dtpVchTime.Text))
            par.Add(ReportParameter("Taxmode", cmbTaxMode.Text))

            par.Add(ReportParameter("SalesMan", cmbStaff.Text))

            ' QtyTotal and GrossAmt pass the grid value's text as it is, while the totals below go
            ' through Val first, so non-numeric text there becomes 0 before FormatAmt.
            par.Add(ReportParameter("QtyTotal", FormatAmt(dgv.GetValue(LinkIDs.QtyTotal).ToString)))
            par.Add(ReportParameter("GrossAmt", FormatAmt(dgv.GetValue(LinkIDs.GrossAmt).ToString)))
            par.Add(ReportParameter("ItemDiscountTotal", "0"))
            par.Add(ReportParameter("TaxAmt", FormatAmt(Val(dgv.GetValue(LinkIDs.TaxAmount)).ToString)))

            par.Add(ReportParameter("Taxable", FormatAmt(Val(dgv.GetValue(LinkIDs.TaxableAmount)).ToString)))
            par.Add(ReportParameter("NonTaxable", FormatAmt(Val(dgv.GetValue(LinkIDs.NonTaxableAmount)).ToString)))

            par.Add(ReportParameter("CGSTTotal", FormatAmt(Val(dgv.GetValue(LinkIDs.CGST)).ToString)))
            par.Add(ReportParameter("SGSTTotal", FormatAmt(Val(dgv.GetValue(LinkIDs.SGST)).ToString)))
            par.Add(ReportParameter("IGSTTotal", FormatAmt(Val(dgv.GetValue(LinkIDs.IGST)).ToString)))
            par.Add(ReportParameter("NetAmount", FormatAmt(Val(dgv.GetValue(CledgerID)).ToString)))

            ' This parameter and the others fixed at "0" have no source on this form but are still
            ' supplied under their names.
            par.Add(ReportParameter("OtherExpense", "0"))
            par.Add(ReportParameter("UserNarration", txtNarration.Text))
            par.Add(ReportParameter("DiscPer", "0"))
            par.Add(ReportParameter("Discount", "0"))
            par.Add(ReportParameter("CashDiscount", "0"))
            par.Add(ReportParameter("RoundOFF", "0"))
            par.Add(ReportParameter("EffectiveDate", DtpEffectiveDate.Text))
            par.Add(ReportParameter("RefNo", txtRefNo.Text))
            par.Add(ReportParameter("BillAmt", lblBalance.Text))
            par.Add(ReportParameter("Outstanding", GetOutstandingAmount()))
            ' Grid row count less one, so 5 rows give 4.
            par.Add(ReportParameter("SlNoTot", (DGVItem.RowCount - 1)))
            par.Add(ReportParameter("Savings", "0"))

            ' Set only when a cash-desk row is found. If it stays False, the same payment
            ' parameter names are added below with zero values.
            Dim blnData As Boolean = False

            If mytrans.BLNCASHDESK Then


                Dim sqlcsh As New sqlControl
                ' Matches on both voucher type and invoice ID. Only the first returned row is
                ' read.
                sqlcsh.Open("SELECT     [BillAmount]      ,[CardAmount],[CardNotes],[CreditAmount],[BankTransferAmount],[ChequeAmount],[WalletsAmount]      ,[Cash]      ,[BalanceAmount]  FROM [tblCashDeskdetails]  where  VchTypeID=" & mytrans.MVchTypeID & " and InvID=" & Val(txtVchNo.Tag))
                If Not sqlcsh.eof() Then
                    par.Add(ReportParameter("CardAmount", Format(Val(sqlcsh.field("CardAmount")), DCSApp.GBizAmt)))
                    par.Add(ReportParameter("CardNotes", Format(Val(sqlcsh.field("CardNotes")), DCSApp.GBizAmt)))
                    par.Add(ReportParameter("CreditAmount", Format(Val(sqlcsh.field("CreditAmount")), DCSApp.GBizAmt)))
                    par.Add(ReportParameter("BankTransferAmount", Format(Val(sqlcsh.field("BankTransferAmount")), DCSApp.GBizAmt)))
                    par.Add(ReportParameter("ChequeAmount", Format(Val(sqlcsh.field("ChequeAmount")), DCSApp.GBizAmt)))
                    par.Add(ReportParameter("WalletsAmount", Format(Val(sqlcsh.field("WalletsAmount")), DCSApp.GBizAmt)))
                    par.Add(ReportParameter("Cash", Format(Val(sqlcsh.field("Cash")), DCSApp.GBizAmt)))
                    ' The stored balance is sign-flipped, so a stored 50 is printed as -50 in the
                    ' GBizAmt format.
                    par.Add(ReportParameter("BalanceAmount", Format(Val(sqlcsh.field("BalanceAmount")) * -1, DCSApp.GBizAmt)))
                    blnData = True

                End If
            End If


            If blnData = False Then
                par.Add(ReportParameter("CardAmount", Format(Val(0), DCSApp.GBizAmt)))
                par.Add(ReportParameter("CardNotes", 0))
                par.Add(ReportParameter("CreditAmount", Format(Val(0), DCSApp.GBizAmt)))
                par.Add(ReportParameter("BankTransferAmount", Format(Val(0), DCSApp.GBizAmt)))
                par.Add(ReportParameter("ChequeAmount", Format(Val(0), DCSApp.GBizAmt)))
                par.Add(ReportParameter("WalletsAmount", Format(Val(0), DCSApp.GBizAmt)))
                par.Add(ReportParameter("Cash", Format(Val(0), DCSApp.GBizAmt)))
                par.Add(ReportParameter("BalanceAmount", Format(Val(0), DCSApp.GBizAmt)))
            End If
            par.Add(ReportParameter("TaxSplit", GetTaxSplitString()))
            par.Add(ReportParameter("UserName", DCSApp.UserName))

            Dim nt As New DcsDll.NoConversion
            ' Turns the bill balance into words using the application's major and minor currency
            ' names, for the InWords parameter.
            Dim WrittenText As String = nt.NoConvertion(Val(lblBalance.Text), True, DCSApp.MajorCurrency, DCSApp.MinorCurrency, False)

            par.Add(ReportParameter("InWords", WrittenText))


            If blnOpenDesigner Then
                frmReportDesigner = Nothing
                frmReportDesigner.Show()

                ' The designer receives the SQL text itself, while the viewer path below opens the
                ' query first and passes the opened sqlControl.
                Await frmReportDesigner.LoadWindow(SqlStr, "Receipt", mytrans.MVchTypeID, ReportName, True, par, "", DGVItem.Rows.Count)
                frmReportDesigner.Focus()

            Else
                ' A fresh sqlControl replaces the unused one made above, and the query is run
                ' before the viewer loads.
                sql = New sqlControl
                sql.Open(SqlStr)

                frmReportViewer = Nothing
                frmReportViewer.MdiParent = frmMDIParent

                DockChildForm(frmReportViewer, "full")
                ' Set after DockChildForm, so this width overrides whatever docking applied.
                frmReportViewer.Width = 936
                frmReportViewer.Show()

                ' The print-confirmation, immediate-print and preview flags come from the voucher
                ' type settings in mytrans.
                Dim R = frmReportViewer.LoadReport(FileName, ReportName, sql, "Receipt", mytrans.MVchTypeID, par, mytrans.BLNPRINTCONFIRMATION, mytrans.BLNPRINTIMMEDIATELY, mytrans.BLNSHOWPREVIEW, blnTestPrint, DGVItem.Rows.Count)

                frmReportViewer.Focus()

                Dim cnt As Long = 0
                ' Retries until PrintReport returns True, asking after each failure whether to
                ' try again; cnt only counts the attempts.
                Do While frmReportViewer.PrintReport() = False
                    cnt = cnt + 1
                    If MsgBox("Auto print attempts failed. Do you like to try for some more attempts.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Do
                Loop

            End If

        Catch ex As Exception
            ' Any failure in building or printing ends in this message box. The exception is not
            ' rethrown, so an awaiting caller sees the task complete normally.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Function
    ''' <summary>
    ''' Chooses the path from ItemDataString of the selected scheme: 2 opens frmPrintDesigner, 1 the
    ''' barcode form, 3 frmWindowsPrintDesigner, and any other value falls through to
    ''' ShowWindowsPrint.
    ''' </summary>
    Private Async Sub btnTestPrint1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTestPrint1.Click
        Try
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 2 Then  'New designer 
                ' FillPrintDetails(False) runs before the designer form is created, as it also
                ' does for scheme 3.
                FillPrintDetails(False)

                Dim f As New frmPrintDesigner
                ' SetformType is called before Show. The scheme ID is the numeric ItemData of the
                ' selected entry, and the scheme text is passed as its name.
                f.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                f.Show()
                f.Focus()
            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then 'Barcode

                Dim PrintSchemeName As String = cmbPrintScheme1.Text

                Dim f As New frmBarCode
                f.MdiParent = frmMDIParent
                DockChildForm(f, "")
                f.Show()
                ' The number is passed through Val, so "INV" and "007" give "INV7", unlike
                ' PrintBill's InvNo which keeps "INV007".
                f.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), PrintSchemeName)
                f.Focus()
            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then

                FillPrintDetails(False)

                Dim f As New frmWindowsPrintDesigner
                ' Takes the same arguments as the scheme 2 branch but opens the Windows print
                ' designer instead.
                f.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                f.Show()
                f.Focus()
            Else

                ' Awaited inside the Try, so an exception from ShowWindowsPrint is shown by the
                ' message box below rather than escaping this Async Sub.
                Await ShowWindowsPrint(True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub

End Class
