' Handles three buttons on the GST receipt form: one shows the ICICI payment record stored for the
' current invoice, one shows a fixed message, and one saves the receipt. Saving first reduces the
' form's hold status to either "Hold" or empty. It then checks the user's permission and validates
' the entry, skipping the header field checks for held entries. Next it awaits SaveToDatabase,
' calls PaymentForICICI, resets the form on success and finally deals with print output. Both the
' lookup and the payment call take the invoice id from txtVchNo.Tag.
Partial Public Class frmReceiptGST
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btntxnNo.Click

        Try
            Dim cnameLoc As New sqlControl
            ' Val turns the tag into a number, so a non-numeric tag looks up InvID 0.
            cnameLoc.Open("SELECT             [PartyName]       ,[PartyAccountNumber]       ,[PartyBankName]       ,[PartyIFSC]       ,[Amount]       ,[ReqID],DrAccNo,UTRNO   FROM [tblICICIPayment] where InvID=" & Val(txtVchNo.Tag))
            ' Only the first matching row is shown, and nothing appears when no payment row
            ' exists. The user's OK or Cancel choice is not used.
            If Not cnameLoc.eof Then
                ShowMessage("ICICI Payment Gateway", "Party : " & cnameLoc("PartyName") & " " & cnameLoc("PartyAccountNumber") & " " & cnameLoc("PartyBankName") & vbNewLine & "Amount : " & cnameLoc("Amount") & vbNewLine & "UTR No : " & cnameLoc("UTRNO") & vbNewLine & "Paid From " & cnameLoc("DrAccNo"), MsgBoxStyle.OkCancel)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnTestPrint2_Click(sender As Object, e As EventArgs) Handles btnTestPrint2.Click
        MsgBox("WORK in progress")
    End Sub

    Private Async Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click

        Dim GstObj As New sqlControl
        ' Works on a local copy, so the form's MSTRhold field is left unchanged.
        Dim MSTRhold As String = Me.MSTRhold
        ' The match is case-insensitive, so "on hold" or "Cancelled" both become "Hold". Any other
        ' text, such as "Saved", becomes empty.
        If InStr(MSTRhold, "Hold", CompareMethod.Text) > 0 Then
            MSTRhold = "Hold"
        ElseIf InStr(MSTRhold, "Cancel", CompareMethod.Text) > 0 Then
            MSTRhold = "Hold"
        Else
            MSTRhold = ""
        End If
        Try
            ' Edit mode checks update rights and a new entry checks create rights, both keyed by
            ' voucher type. For example, type 5 gives "5Key".
            If CheckUserPermission(IIf(mblnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") = False Then
                Exit Sub
            End If
            ' A zero or non-numeric tag is replaced with "100" before saving.
            If Val(txtMobileNo.Tag.ToString) = 0 Then
                txtMobileNo.Tag = "100"
            End If
            ' This check applies to held entries too. A zero balance or an empty grid stops the
            ' save with a notification.
            If (Val(lblBalance.Text) = 0) Or DGVItem.Rows.Count = 0 Then
                Dim ss As New notifier
                ss.shownotification("Receipt Save", "Please Enter Ledgers to save.... ")
                Exit Sub
            End If
            ' Trim makes an invoice number made only of spaces count as blank. A held entry may be
            ' saved without one.
            If Trim(txtVchNo.Text) = "" And (MSTRhold <> "Hold") Then
                MsgBox("Please enter a InvoiceNo.", MsgBoxStyle.Information)
                If txtVchNo.Enabled And txtVchNo.Visible Then txtVchNo.Focus()
                Exit Sub
            End If
            If cmbCostCentre.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select a CostCenter.", MsgBoxStyle.Information)
                If cmbCostCentre.Enabled And cmbCostCentre.Visible Then cmbCostCentre.Focus()
                Exit Sub
            End If
            If cmbStateCode.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select a State.", MsgBoxStyle.Information)
                If cmbStateCode.Enabled And cmbStateCode.Visible Then cmbStateCode.Focus()
                Exit Sub
            End If

            If cmbTaxMode.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select TaxMode.", MsgBoxStyle.Information)
                If cmbTaxMode.Enabled And cmbTaxMode.Visible Then cmbTaxMode.Focus()
                Exit Sub
            End If
            If cmbLedger.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select Account Ledger", MsgBoxStyle.Information)
                If cmbLedger.Enabled And cmbLedger.Visible Then cmbLedger.Focus()
                Exit Sub
            End If
            If cmbStaff.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select SalesStaff.", MsgBoxStyle.Information)
                If cmbStaff.Enabled And cmbStaff.Visible Then cmbStaff.Focus()
                Exit Sub
            End If
            If cboDrCr.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select Credit or Debit.", MsgBoxStyle.Information)
                If cboDrCr.Enabled And cboDrCr.Visible Then cboDrCr.Focus()
                Exit Sub
            End If
            If cmbLedger.SelectedIndex < 0 And (MSTRhold <> "Hold") Then
                MsgBox("Please select Credit or Debit.", MsgBoxStyle.Information)
                If cmbLedger.Enabled And cmbLedger.Visible Then cmbLedger.Focus()
                Exit Sub
            End If
            Dim iResp As Integer = 0
            Dim fillGrid = False
            If DGVItem.RowCount > 0 Then
                fillGrid = True
            End If
            If Not fillGrid Then
                MsgBox("Please enter details to save.", MsgBoxStyle.Exclamation)
                Me.txtSearch.Focus()
                Return
            End If


            ' The normalized hold status is passed on. The returned flag alone decides whether the
            ' form is reset below.
            Dim SuccessFlag = Await SaveToDatabase(MSTRhold)

            ' Runs whether or not the save succeeded, and its result drives nothing here.
            If PaymentForICICI(CLng(Val(txtVchNo.Tag))) Then

            End If

            ' On success the form is cleared, the search window is rebound if flagged, and the
            ' window is reloaded for the same voucher and parent types.
            If SuccessFlag Then
                clearControl()
                If BlnrefreshItemSearchWindow Then BindSubwindow()
                Me.LoadWindow(MVchType, False, -1L, "", False, MVchTypeID, MParentVchTypeID, -1, False)
                If txtVchNo.Enabled And txtVchNo.Visible Then txtVchNo.Focus()
            End If

            ' Runs even when the save failed. The selected scheme's data value picks the action: 0
            ' brings forward whichever of rd or rv is visible, 1 does nothing, and 2 and 3 handle
            ' PD and Wp.
            If cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 0 Then
                If rd.Visible Then
                    rd.Focus()
                    rd.BringToFront()
                ElseIf rv.Visible Then
                    rv.Focus()
                    rv.BringToFront()
                End If

            ElseIf cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex) = 1 Then

            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 2 Then

                ' With preview enabled PD is brought forward, otherwise it is closed.
                If mytrans.BLNSHOWPREVIEW = True Then

                    PD.Focus()
                    PD.BringToFront()
                Else

                    PD.Close()
                End If

            ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then

                If mytrans.BLNSHOWPREVIEW = True Then

                    Wp.Focus()
                    Wp.BringToFront()
                Else
                    Wp.Close()
                End If
            End If

        Catch myex As Exception

            ' Any exception raised in the checks, the awaited save or the print step ends up here
            ' as a message.
            MsgBox(myex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


End Class
