Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Imports BarcodeFree
Imports System.Security.Cryptography

Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Partial Public Class frmReceiptGST
    Inherits Form

    Private Sub AccountsPosting()
        ' Parent voucher types other than 7, 8, 9 and cCGST return here, leaving both the grid and
        ' the ledger untouched.
        If mytrans.MParentVchTypeID = 7 Or mytrans.MParentVchTypeID = 8 Or mytrans.MParentVchTypeID = 9 Or mytrans.MParentVchTypeID = cCGST Then
        Else
            Return
        End If

        Try
            Dim con As New sqlControl
            ' This gives one row per distinct combination of tax rates and credit ledger on the
            ' voucher, with the amounts summed. The voucher ID comes from Val(txtVchNo.Tag), so a
            ' non-numeric tag reads as 0.
            con.Open("SELECT        TOP (100) PERCENT tblAccVoucherItem.TaxPer, SUM(tblAccVoucherItem.TaxAmount) AS TaxAmount, SUM(tblAccVoucherItem.ITaxableAmount) AS ITaxableAmount, SUM(tblAccVoucherItem.INetAmount) AS INetAmount, tblAccVoucherItem.CGSTTaxPer, SUM(tblAccVoucherItem.CGSTTaxAmt) AS CGSTTaxAmt, tblAccVoucherItem.SGSTTaxPer, SUM(tblAccVoucherItem.SGSTTaxAmt) AS SGSTTaxAmt, tblAccVoucherItem.IGSTTaxPer, SUM(tblAccVoucherItem.IGSTTaxAmt) AS IGSTTaxAmt, tblAccVoucherItem.LID AS CreditID, tblAccVoucher.ACCLedgerID AS DebitID, tblLedger_1.LAliasName AS DebitLedger, dbo.tblLedger.LAliasName AS Creditledger FROM            dbo.tblAccVoucherItem AS tblAccVoucherItem INNER JOIN dbo.tblAccVoucher AS tblAccVoucher ON tblAccVoucherItem.InvID = tblAccVoucher.InvId INNER JOIN  dbo.tblLedger AS tblLedger_1 ON tblAccVoucher.ACCLedgerID = tblLedger_1.LID INNER JOIN  dbo.tblLedger ON tblAccVoucherItem.LID = dbo.tblLedger.LID  WHERE(tblAccVoucherItem.InvID = " & Val(txtVchNo.Tag) & ") GROUP BY tblAccVoucherItem.TaxPer, tblAccVoucherItem.SGSTTaxPer, tblAccVoucherItem.IGSTTaxPer, tblAccVoucherItem.CGSTTaxPer, tblAccVoucherItem.LID, tblAccVoucher.ACCLedgerID, tblLedger_1.LAliasName,  dbo.tblLedger.LAliasName ORDER BY IGSTTaxAmt ")

            dgvAccounts.Rows.Clear()

            Dim CostCentreID As Long
            Dim blnSales As Boolean = True

            ' Any text other than "CREDIT", in any case, leaves blnSales True.
            If cboDrCr.Text.ToUpper = "DEBIT" Then
                blnSales = True
            ElseIf cboDrCr.Text.ToUpper = "CREDIT" Then
                blnSales = False
            End If
            Dim conTax As New sqlControl
            Dim taxlid As Long = 0
            Dim taxLaliasName As String = ""
            If blnSales Then
                ' Tax ledgers are drawn from the SALES or PURCHASE set, depending on the
                ' debit/credit choice.
                conTax.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='SALES'   ORDER BY LID DESC")
            Else
                conTax.Open("SELECT   [LID]       ,[LName]       ,[LAliasName]      ,[GroupName]      ,IGSTTaxPer, TaxParameter  + cast(IGSTTaxPer as varchar(50)) as TaxParameter   FROM [tblLedger] WHERE TaxParameter <>'DEFAULT' and TaxParameterType='PURCHASE'   ORDER BY LID DESC")
            End If

            While Not con.eof
                ' This rewinds the tax ledger list so that each Find starts from the first row
                ' rather than from where the last lookup stopped.
                conTax.MoveFirst()
                Dim Taxper As String = con("TaxPer")
                Dim taxableamt As Double = Val(con("iTaxableAmount"))
                ' When no taxable amount is stored, the net amount is used so that the line is
                ' still posted.
                If taxableamt = 0 Then taxableamt = Val(con("INetAmount"))

                ' The element order must match the dgvAccounts columns, because the posting loop
                ' reads Amount, DRLID and CrLID by name.
                Dim arrstring() As String = {"VATTaxable", Taxper, taxableamt, con("debitID"), con("DebitLedger"), con("CreditID"), con("CreditLedger")}
                dgvAccounts.Rows.Add(arrstring)

                ' When ItemDataString is 1, a single "TAX" ledger per rate is used. Otherwise the
                ' tax is routed to IGST, or split into SGST and CGST.
                If cmbTaxMode.ItemDataString(cmbTaxMode.SelectedIndex) = 1 Then
                    Taxper = Val(con("Taxper"))
                    ' The key must match the text exactly: the stored TaxParameter followed by the
                    ' rate cast to varchar. Taxper holds Val's rendering of the rate, so a rate
                    ' stored as 18 is searched as "TAX18".
                    conTax.Find("TaxParameter", "TAX" & Taxper, True, False, -1)
                    If Not conTax.eof Then
                        taxLaliasName = conTax("LaliasName")
                        taxlid = conTax("lid")
                    Else
                        taxLaliasName = ""
                        taxlid = 0
                    End If
                    arrstring = {"VATTax", Taxper, con("TaxAmount"), con("debitID"), con("DebitLedger"), taxlid, taxLaliasName}
                    dgvAccounts.Rows.Add(arrstring)
                Else

                    ' When the value at index 14 is "INTERSTATE", the IGST rate and IGST ledgers
                    ' are used.
                    If dgv.GetValue(14).ToString = "INTERSTATE" Then

                        Taxper = Val(con("IGSTTaxPer"))

                    Else
                        Taxper = Val(con("SGSTTaxPer"))
                    End If

                    If dgv.GetValue(14).ToString = "INTERSTATE" Then
                        conTax.Find("TaxParameter", "TAXIGST" & Taxper, True, False, -1)
                        If Not conTax.eof Then
                            taxLaliasName = conTax("LaliasName")
                            taxlid = conTax("lid")
                        Else
                            taxLaliasName = ""
                            taxlid = 0
                        End If
                        arrstring = {"IGSTTax", Taxper, con("TaxAmount"), con("debitID"), con("DebitLedger"), taxlid, taxLaliasName}
                        dgvAccounts.Rows.Add(arrstring)
                    Else
                        conTax.Find("TaxParameter", "TAXSGST" & Taxper, True, False, -1)
                        If Not conTax.eof Then
                            taxLaliasName = conTax("LaliasName")
                            taxlid = conTax("lid")
                        Else
                            taxLaliasName = ""
                            taxlid = 0
                        End If
                        ' The tax total is split evenly between SGST and CGST, so 180 of tax posts
                        ' 90 to each. Both ledger lookups use the SGST rate, so CGST ledgers must
                        ' be keyed by that same rate.
                        arrstring = {"SGSTTax", Taxper, con("TaxAmount") * 0.5, con("debitID"), con("DebitLedger"), taxlid, taxLaliasName}
                        dgvAccounts.Rows.Add(arrstring)
                        conTax.Find("TaxParameter", "TAXCGST" & Taxper, True, False, -1)
                        If Not conTax.eof Then
                            taxLaliasName = conTax("LaliasName")
                            taxlid = conTax("lid")
                        Else
                            taxLaliasName = ""
                            taxlid = 0
                        End If
                        arrstring = {"CGSTTax", Taxper, con("TaxAmount") * 0.5, con("debitID"), con("DebitLedger"), taxlid, taxLaliasName}
                        dgvAccounts.Rows.Add(arrstring)
                    End If
                End If

                con.MoveNext()
            End While

            '' posting to accounts
            ''

            Dim CrLedgerID As Integer = 0
            Dim igstamount As Double = 0
            Dim sgstamount As Double = 0
            ' In edit mode, the earlier postings are removed first so that saving again replaces
            ' them instead of adding to them.
            If mytrans.BlnEditMode = True Then
                con.Execute(" Delete from tblvoucher where refID=" & Val(txtVchNo.Tag) & " and vchtypeID =" & mytrans.MVchTypeID)
            Else
            End If

            '' loop to add to vouchers

            For cntRow As Integer = 0 To dgvAccounts.RowCount - 1
                ' Zero amounts are never posted.
                If Val(dgvAccounts("Amount", cntRow).Value) = 0 Then Continue For
                ' On the debit side, a positive amount goes in the second amount argument of
                ' VoucherInsert and a negative one goes in the first as its absolute value. The
                ' credit side below swaps both the rule and the ledger columns. For example, a
                ' debit amount of 500 gives (0, 500), and -500 gives (500, 0).
                If blnSales Then
                    CrLedgerID = Val(dgvAccounts("CrLID", cntRow).Value)
                    CostCentreID = Val(dgvAccounts("DrLID", cntRow).Value)
                    If Val(Val(dgvAccounts("Amount", cntRow).Value)) > 0 Then
                        sgstamount = Val(dgvAccounts("Amount", cntRow).Value)
                        igstamount = 0
                    Else
                        igstamount = Math.Abs(Val(dgvAccounts("Amount", cntRow).Value))
                        sgstamount = 0
                    End If
                Else
                    ' On the credit side, the ledger IDs are taken the opposite way round from the
                    ' debit side.
                    CrLedgerID = (Val(dgvAccounts("DrLID", cntRow).Value))
                    CostCentreID = Val(dgvAccounts("CrLID", cntRow).Value)

                    If Val(Val(dgvAccounts("Amount", cntRow).Value)) < 0 Then
                        sgstamount = Math.Abs(Val(dgvAccounts("Amount", cntRow).Value))
                        igstamount = 0
                    Else
                        igstamount = Math.Abs(Val(dgvAccounts("Amount", cntRow).Value))
                        sgstamount = 0
                    End If
                End If

                Dim BlnStatus As Integer = 0
                ' "Collected" is stored as status 0; every other choice is stored as 1.
                If cmbStatus.Text = "Collected" Then
                    BlnStatus = 0
                Else
                    BlnStatus = 1
                End If

                If igstamount <> 0 Or sgstamount <> 0 Then
                    Dim EndDate As Date = dtpVchDate.Value
                    ' With BLNPOSTONEFFECTIVEDATE set, the posting is dated on the effective date;
                    ' otherwise it uses the voucher date.
                    If mytrans.BLNPOSTONEFFECTIVEDATE Then
                        EndDate = DtpEffectiveDate.Value
                    Else
                        EndDate = dtpVchDate.Value
                    End If

                    ' When an insert fails, a message is shown and the remaining rows are still
                    ' posted.
                    If Not VoucherInsert(cmbCostCentre.ItemData(cmbCostCentre.SelectedIndex), mytrans.MVchTypeID, Format(EndDate, "dd/MMM/yyyy"), Date.Now.ToLongTimeString.ToString, Val(CostCentreID.ToString), Val(CrLedgerID.ToString), Val(txtVchNo.Tag), txtvchnoPrefix.Text + txtVchNo.Text, "", Val(igstamount), sgstamount, 0, cmbStaff.ItemData(cmbStaff.SelectedIndex), BlnStatus, 0, False, txtNarration.Text) Then
                        MsgBox("failed to update accounts " & con.RecordCount)
                    End If
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnExcel_Click(sender As Object, e As EventArgs)
        ' Every click rebuilds the grid and posts to the ledger, whether the panel is being shown
        ' or hidden.
        AccountsPosting()
        If panelAccounts.Visible = False Then
            panelAccounts.BringToFront()
            panelAccounts.Visible = True
        Else
            panelAccounts.SendToBack()
            panelAccounts.Visible = False
        End If
    End Sub
    Private Sub lblEmail_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub cbotaxType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbotaxType.SelectedIndexChanged

    End Sub
    Private Sub tlpPrint_Paint(sender As Object, e As PaintEventArgs) Handles tlpPrint.Paint

    End Sub
    Private Sub DGVItem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVItem.CellContentClick

    End Sub
    Private Sub cmbLedger_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLedger.SelectedIndexChanged
        Try
            ' No ledger lookup is made for a negative item ID.
            If cmbLedger.ItemData(cmbLedger.SelectedIndex) >= 0 Then
                Dim con As New sqlControl

                con.Open("Select currentbalance from tblledger where LID=" & cmbLedger.ItemData(cmbLedger.SelectedIndex))

                If Not con.eof Then
                    lblLedgerBalance.Text = Format(Val(con("currentbalance")), DCSApp.GBizAmt)
                    lblLedgerBalance.Font = New Font(My.Settings.FontName, Convert.ToSingle(7), FontStyle.Bold)

                    ' A positive balance is shown as Dr, and a zero or negative balance as Cr with
                    ' the sign dropped. For example, 250 shows as "Dr 250" and -40 as "Cr 40", in
                    ' the GBizAmt format.
                    If Val(lblLedgerBalance.Text) > 0 Then
                        lblLedgerBalance.Text = "Dr " & Format(Math.Abs(Val(lblLedgerBalance.Text)), DCSApp.GBizAmt)
                    Else
                        lblLedgerBalance.Text = "Cr " & Format(Math.Abs(Val(lblLedgerBalance.Text)), DCSApp.GBizAmt)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Public Sub ResaveVouchers(VchtypeID As Long, ParentVchTypeID As Long, Optional blnMObileSynch As Boolean = False)
        Try
            Dim con As New sqlControl
            Dim conTRANS As New sqlControl
            SetWindow(ParentVchTypeID)

            Dim strMObileSynch As String = ""
            ' For mobile sync, only masters with no SystemName are resaved.
            If blnMObileSynch Then strMObileSynch = " and SystemName IS NULL "
            ' Cancelled and held vouchers are not reposted.
            con.Open("Select *  from " & StrMastertableName & " where CANCeLLED =0 AND BLNHOLD=0 AND VchTypeID=" & VchtypeID & strMObileSynch)
            frmProgress.Show()
            While Not con.eof

                ' The voucher has to be loaded into the form first, because AccountsPosting reads
                ' its amounts, ledgers, dates and mode from the form's controls.
                LoadWindow("", True, con("INvID"), "", True, VchtypeID, ParentVchTypeID, -1, False)
                Me.Focus()
                ' The existing ledger rows for this voucher are deleted before reposting, so that
                ' running this again does not double them.
                conTRANS.Execute("Delete from tblvoucher where refid=" & Val(con("INvID")) & " and vchtypeID=" & VchtypeID)
                AccountsPosting()

                frmProgress.lblStatus.Text = con("inVnO")
                frmProgress.changeprgValue(0)
                con.MoveNext()
            End While
            frmProgress.Close()
            MsgBox("Finished. ")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnPartyNew_MouseHover(sender As Object, e As EventArgs) Handles btnPartyNew.MouseHover
        ToolTip1.SetToolTip(btnPartyNew, "Click here To Create New Party")
    End Sub

    Private Sub btnPartyEdit_MouseHover(sender As Object, e As EventArgs) Handles btnPartyEdit.MouseHover
        ToolTip1.SetToolTip(btnPartyEdit, "Click here to edit the party")
    End Sub

    Private Sub btnPrevious_MouseHover(sender As Object, e As EventArgs) Handles btnPrevious.MouseHover
        ToolTip1.SetToolTip(btnPrevious, "Click here to open prvious Voucher")
    End Sub

    Private Sub btnNext_MouseHover(sender As Object, e As EventArgs) Handles btnNext.MouseHover
        ToolTip1.SetToolTip(btnNext, "Click here to open next Voucher")
    End Sub

    Private Sub btnSearch_MouseHover(sender As Object, e As EventArgs) Handles btnSearch.MouseHover
        ToolTip1.SetToolTip(btnSearch, "Click here to open search window of available vouchers")
    End Sub

    Private Sub btnsettings_MouseHover(sender As Object, e As EventArgs) Handles btnSettings.MouseHover
        ToolTip1.SetToolTip(btnSettings, "Click here to change any settings of this voucher")
    End Sub

    Private Sub btnTestPrint1_MouseHover(sender As Object, e As EventArgs) Handles btnTestPrint1.MouseHover
        ToolTip1.SetToolTip(btnTestPrint1, "Click here test the selected print scheme1")
    End Sub

    Private Sub btnTestPrint2_MouseHover(sender As Object, e As EventArgs) Handles btnTestPrint2.MouseHover
        ToolTip1.SetToolTip(btnTestPrint2, "Click here test the selected print scheme2")
    End Sub

    Private Sub btnCloseprintSettings_MouseHover(sender As Object, e As EventArgs) Handles btnCloseprintSettings.MouseHover
        ToolTip1.SetToolTip(btnCloseprintSettings, "Click here to close print settings window")
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        ToolTip1.SetToolTip(btnSave, "Click here to save this voucher.F5 is the keyboard shortcut")
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        ToolTip1.SetToolTip(btnPrint, "Click here to print this voucher.F6 is the keyboard shortcut")
    End Sub

    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        ToolTip1.SetToolTip(btnCancel, "Click here to cancel this voucher.F7 is the keyboard shortcut")
    End Sub

    Private Sub btnRefresh_MouseHover(sender As Object, e As EventArgs) Handles btnRefresh.MouseHover
        ToolTip1.SetToolTip(btnRefresh, "Click here to refresh content of this voucher.F8 is the keyboard shortcut")
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles WindowClose.MouseHover
        ToolTip1.SetToolTip(WindowClose, "Click here to close this voucher.ESC is the keyboard shortcut")
    End Sub

    Private Sub btnFill_MouseHover(sender As Object, e As EventArgs) Handles btnFill.MouseHover
        ToolTip1.SetToolTip(btnFill, "Click here")
    End Sub

    Private Function GetOutstandingAmount() As String
        Try
            Dim con As New sqlControl
            Dim DebitID As Long = 102

            ' The party is a CUSTOMER or SUPPLIER ledger found on either the voucher header or its
            ' item lines.
            Dim strSQL_GETOUTSTANDING_ONLYSales As String = "SELECT        TOP (1) ACCLedgerID FROM   (SELECT        dbo.tblAccVoucher.ACCLedgerID FROM            dbo.tblAccVoucher INNER JOIN  dbo.tblLedger ON dbo.tblAccVoucher.ACCLedgerID = dbo.tblLedger.LID  WHERE    invID =" & Val(txtVchNo.Tag) & " and    (dbo.tblLedger.GroupName IN ('CUSTOMER', 'SUPPLIER'))    UNION Select dbo.tblAccVoucherItem.LID FROM            dbo.tblAccVoucherItem INNER JOIN dbo.tblLedger AS tblLedger_1 ON dbo.tblAccVoucherItem.LID = tblLedger_1.LID  WHERE   invID =" & Val(txtVchNo.Tag) & " and        (tblLedger_1.GroupName IN ('CUSTOMER', 'SUPPLIER'))) AS derivedtbl_1"


            If DebitID >= 102 Then
                ' The balance is debits minus credits up to the voucher date. It leaves out this
                ' voucher's own postings, so an edited receipt is not counted twice.
                con.Open("SELECT sum([AmountD] - [AmountC]) as Balance  FROM [tblVoucher] where DrLID in (" & strSQL_GETOUTSTANDING_ONLYSales & ") and VchDate <='" & Format(dtpVchDate.Value, "dd/MMM/yyyy") & "' and  not  (RefID  = " & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID & ") ")

                If Not con.eof Then
                    ' The outstanding amount is the previous balance minus this receipt. For
                    ' example, a balance of 5000 and a receipt of 1200 give 3800.
                    GetOutstandingAmount = "Previous Balance :" & Format(Val(con("Balance")), DCSApp.GBizAmt) & vbCrLf & "Current  Receipt :" & Format(Val(lblBalance.Text), DCSApp.GBizAmt) & vbCrLf & "TotalOutstanding :" & Format(Val(con("Balance")) - Format(Val(lblBalance.Text), DCSApp.GBizAmt), DCSApp.GBizAmt)
                End If
                Exit Function
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Private Sub dgvCalculation_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCalculation.CellContentClick

    End Sub

    Private Sub cboAdvancedMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAdvancedMode.SelectedIndexChanged
        ' Any failing statement is skipped and the rest of the handler still runs.
        On Error Resume Next


        ' The combo only reacts when the user is on it, so setting it from code does not reload
        ' the ledger list or the layout.
        If Not Me.ActiveControl Is cboAdvancedMode Then
            Exit Sub
        End If

        Dim whereString As String = ""

        ' These groups apply only in Advanced mode, because Cash and Bank set their own filters.
        If mytrans.DebitGroupIDs = "" Then
            whereString = "where  AccountGroupID in(16,17) "
        Else
            whereString = "where  AccountGroupID in(" & mytrans.DebitGroupIDs & ") "
        End If
        Select Case cboAdvancedMode.Text
            Case "Cash"
                tlpDRCR.Visible = False
                whereString = "where  AccountGroupID in(17) "
                loadcontrol(cmbLedger, "Select LID,LedgerCode  from tblledger " & whereString & " Order by LedgerCode")
                ' Cash mode collapses grid row 2 and hides the debit/credit choice.
                tlbgrid.RowStyles(2).Height = 0
                tlbgrid.RowStyles(0).SizeType = SizeType.Absolute

            Case "Bank"


                tlbgrid.RowStyles(2).Height = 60
                tlbgrid.RowStyles(0).SizeType = SizeType.Absolute
                ' Bank mode also lists ledgers flagged blnBank, whatever their group.
                whereString = "where  (AccountGroupID in(16)  or isnull(blnBank,0)=1) "

                tlpDRCR.Visible = False
                loadcontrol(cmbLedger, "Select LID,LedgerCode  from tblledger " & whereString & " Order by LedgerCode")

            Case "Advanced"

                tlbgrid.RowStyles(2).Height = 60
                tlbgrid.RowStyles(0).SizeType = SizeType.Absolute
                tlpDRCR.Visible = True
                loadcontrol(cmbLedger, "Select LID,LedgerCode  from tblledger " & whereString & " Order by LedgerCode")

        End Select
    End Sub

    Private Sub cmbLedger_Validating(sender As Object, e As CancelEventArgs) Handles cmbLedger.Validating
        Try
            ' When the validation returns True, focus stays on the combo. The balance label is
            ' refreshed either way.
            e.Cancel = AutoCompleteCombovalidate(cmbLedger, "LEDGER", "")
            cmbLedger_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnVersion_Click_1(sender As Object, e As EventArgs) Handles btnVersion.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            panelPrintSettings.Visible = Not panelPrintSettings.Visible
            ' The panel is centred on the form each time it is toggled.
            panelPrintSettings.Left = (Me.Width - panelPrintSettings.Width) / 2
            panelPrintSettings.Top = (Me.Height - panelPrintSettings.Height) / 2
            panelPrintSettings.BringToFront()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
