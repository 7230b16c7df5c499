' Validates the inward voucher on the form, manages its batch codes, saves it, then resets the
' form and routes printing, all through SaveThisTransaction. The hold state taken from MSTRhold
' decides which permission is checked and which field checks are skipped. Each check shows a
' message, moves focus to the offending control where it can, and returns early with the voucher's
' prefix and number plus a reason. After batchManagement succeeds, possibly on a retry the user
' agrees to, the form is disabled while SaveToDatabase is awaited. On success it updates the pole
' display and reloads a fresh voucher, and the print scheme step runs whether or not the save
' succeeded.
Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns an empty string once the checks pass and the save succeeds. Otherwise it
    ''' returns "Prefix : ...; VchNo : ..." followed by the reason it stopped, so a caller can
    ''' tell which voucher failed.
    ''' </summary>
    Public Async Function SaveThisTransaction(Optional ByVal blnForImportOnly As Boolean = False) As Task(Of String)
        ' The outer handler catches failures raised before the inner Try, such as in the
        ' permission checks, and reports them in the same prefix/number format.
        Try
            Dim sqlCon As New sqlControl
            Dim StrSave As String
            Dim temSave As String
            ' temSave becomes "Hold" when MSTRhold contains "Hold" or "Cancel", and "" otherwise;
            ' e.g. "OnHold" gives "Hold". Later checks test against this value and it is passed on
            ' to SaveToDatabase.
            temSave = MSTRhold
            ' InStr with vbTextCompare ignores case and returns a 1-based position, or 0 when the
            ' text is absent, so "> 0" means "contains".
            If InStr(temSave, "Hold", vbTextCompare) > 0 Then
                temSave = "Hold"
                ' A held voucher needs only the new-entry permission, even in edit mode; the
                ' permission key is the voucher type id followed by "Key".
                If CheckUserPermission(UserActivity.new_Entry, MVchTypeID & "Key", False, "") = False Then
                    Try
                        ' Every early return builds its message inside its own Try, so an error
                        ' while reading the controls' text still yields a string, "Un identifiable
                        ' error", rather than an exception.
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " User permission denioed"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If
            ElseIf InStr(temSave, "Cancel", vbTextCompare) > 0 Then
                ' Cancel is treated like Hold but skips the permission check entirely; it is then
                ' exempt from the same field checks and is saved as "Hold".
                temSave = "Hold"
            Else
                temSave = ""
                ' IIf evaluates both arguments and then picks UpdateEntry when the transaction is
                ' in edit mode, otherwise new_Entry.
                If CheckUserPermission(IIf(mytrans.BlnEditMode, UserActivity.UpdateEntry, UserActivity.new_Entry), MVchTypeID & "Key", False, "") = False Then
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " User permission denioed"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If
            End If

            ' Pending grid edits are committed first so the checks and the save see the value of a
            ' cell still being edited; a failed commit stops the save.
            Try
                'to ensure all commitment over
                If DGVItem.CommitEdit(DataGridViewDataErrorContexts.Commit) = False Then
                    MsgBox("Some problem occurrred while committing the changes to the item. Please check item values.", MsgBoxStyle.Information)
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Item commit error"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If

                ' A zero or non-numeric party tag becomes "100"; the credit-sale check below
                ' treats any value under 102 as no party chosen.
                If Val(txtMobileNo.Tag.ToString) = Nothing Then
                    txtMobileNo.Tag = "100"
                End If

                ' Both "= Nothing" comparisons test against zero, so a balance such as "0.00" or
                ' an empty grid stops the save, held vouchers included.
                If Val(lblBalance.Text) = Nothing Or DGVItem.Rows.Count = Nothing Then
                    Dim Notification As New notifier
                    Notification.shownotification("Sales Save", "Please Enter Items to save.... ")
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " No item or zero bill amount"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If

                ' A held voucher may be saved without an invoice number. When both boxes are
                ' editable the prefix box is focused last and keeps the focus.
                If Trim(txtVchNo.Text.ToString & txtvchnoPrefix.Text.ToString) = "" And temSave <> "Hold" Then
                    'invoice No
                    MsgBox("Please enter a InvoiceNo.", MsgBoxStyle.Information)
                    If txtVchNo.Enabled = True And txtVchNo.Visible = True Then
                        txtVchNo.Focus()
                    End If
                    If txtvchnoPrefix.Enabled = True And txtvchnoPrefix.Visible = True Then
                        txtvchnoPrefix.Focus()
                    End If
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " No invoice number"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If

                ' The cost centre, state, tax mode, payment mode and staff checks all use
                ' SelectedIndex < 0 (nothing chosen) and are skipped for held vouchers.
                If cmbCostCentre.SelectedIndex < 0 And temSave <> "Hold" Then
                    MsgBox("Please select a CostCenter.", MsgBoxStyle.Information)
                    If cmbCostCentre.Enabled = True And cmbCostCentre.Visible = True Then
                        cmbCostCentre.Focus()
                    End If
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Cost centre selected error"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If
                If cmbStateCode.SelectedIndex < 0 And temSave <> "Hold" Then
                    MsgBox("Please select a State.", MsgBoxStyle.Information)
                    If cmbStateCode.Enabled = True And cmbStateCode.Visible = True Then
                        cmbStateCode.Focus()
                    End If
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " State selected error"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If
                If cmbTaxMode.SelectedIndex < 0 And temSave <> "Hold" Then
                    MsgBox("Please select TaxMode.", MsgBoxStyle.Information)
                    If cmbTaxMode.Enabled = True And cmbTaxMode.Visible = True Then
                        cmbTaxMode.Focus()
                    End If
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Taxmode selection error "
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If


                If cmbMOP.SelectedIndex < 0 And temSave <> "Hold" Then
                    MsgBox("Please select Mode Of Payment.", MsgBoxStyle.Information)
                    If cmbMOP.Enabled = True And cmbMOP.Visible = True Then
                        cmbMOP.Focus()
                    End If
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " MOP selection error"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If

                ' Per its message, index 1 of the payment combo is the credit mode and needs a
                ' party whose tag is at least 102; e.g. the default "100" is rejected.
                If cmbMOP.SelectedIndex = 1 And temSave <> "Hold" Then
                    If Val(txtMobileNo.Tag) < 102 Then
                        MsgBox("Please choose party for Credit Sale.", MsgBoxStyle.Information)
                        txtpartySearch.Focus()
                        Try
                            Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " credit party selection error "
                        Catch ex As Exception
                            Return "Un identifiable error"
                        End Try
                    End If
                End If

                ' This runs for held vouchers too. A zero balance was already stopped above, so in
                ' practice only negative amounts reach this return.
                If Val(lblBalance.Text) < 0 Then
                    MsgBox("Please enter a positive Bill Amount to proceed.", MsgBoxStyle.Information)
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Negative or zero bill "
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If
                ' Amounts above 99999999 are refused; e.g. 100000000 stops here while 99999999
                ' passes.
                If Val(lblBalance.Text) > 99999999 Then
                    MsgBox("Please enter a vallid Bill Amount to proceed.", MsgBoxStyle.Information)
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Invalid bill amount "
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If

                If cmbStaff.SelectedIndex < 0 And temSave <> "Hold" Then
                    MsgBox("Please select SalesStaff.", MsgBoxStyle.Information)
                    If cmbStaff.Enabled = True And cmbStaff.Visible = True Then
                        cmbStaff.Focus()
                    End If
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " sale staff selection error"
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If

                Dim gridRowPOS As Int32 = 0
                Dim blnHasData As Boolean = False


                ' RowCount counts every row the grid holds, so any row at all satisfies this
                ' check.
                If DGVItem.RowCount > 0 Then
                    blnHasData = True
                End If
                If blnHasData = False Then
                    MsgBox("Please enter details to save.", MsgBoxStyle.Exclamation)
                    txtSearch.Focus()
                    Try
                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " No item to save "
                    Catch ex As Exception
                        Return "Un identifiable error"
                    End Try
                End If
                Dim blnNegativStockExpcetion As Boolean = False
                Dim strNegativeStockMessage As String = ""
                ' The stock check runs only for parent voucher types 1, 16 and 5, and only
                ' compares the entry fields, not the grid rows. Example: qty 8 plus free 2 is 10,
                ' above an on-hand 9. Mode 1 asks the user, mode 2 refuses, and mode 5 takes no
                ' action in this block.
                If mytrans.MParentVchTypeID = 1 Or mytrans.MParentVchTypeID = 16 Or mytrans.MParentVchTypeID = 5 Then
                    If mytrans.intnegativeAWB = 1 Or mytrans.intnegativeAWB = 2 Or mytrans.intnegativeAWB = 5 Then
                        If Val(txtQty.Text) + Val(txtFree.Text) > Val(lblQoh.Text) Then
                            If mytrans.intnegativeAWB = 1 Then
                                If MsgBox("You are trying to enter a qty more than available. Do you want to proceed", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                                    Try
                                        Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " No stock "
                                    Catch ex As Exception
                                        Return "Un identifiable error"
                                    End Try
                                End If
                                ' After a Yes, focus moves to the quantity box but the save
                                ' carries on.
                                txtQty.Focus()
                            End If
                            If mytrans.intnegativeAWB = 2 Then
                                MsgBox("You are trying to enter a qty more than available. unable to proceed")
                                txtQty.Focus()
                                Try
                                    Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " No stock "
                                Catch ex As Exception
                                    Return "Un identifiable error"
                                End Try
                            End If


                        End If
                    End If
                End If


                ' A batch-code failure gets one retry if the user agrees. If the retry succeeds
                ' the save continues; declining or a second failure returns the batch error.
                If batchManagement() = False Then
                    If MsgBox("All or one of the Batchcode could not be created or updated. Do you like to try once again.", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        If batchManagement() = False Then
                            ' The answer to this Yes/No box is not read; the method returns the
                            ' batch error either way.
                            MsgBox("All or one of the Batchcode could not be created or updated. Unable to proceed..", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
                            Try
                                Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Batch code creation error "
                            Catch ex As Exception
                                Return "Un identifiable error"
                            End Try

                        End If
                    Else
                        Try
                            Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " Batch code creation error "
                        Catch ex As Exception
                            Return "Un identifiable error"
                        End Try
                    End If
                End If
                '-----------------------------------------------------------------------

                frmExplorer.Cursor = Cursors.AppStarting
                ' The form is disabled and DoEvents lets the UI repaint before the await, so the
                ' user cannot edit or resubmit while the save runs.
                Me.Enabled = False

                Application.DoEvents()

                'save here.
                Dim blnsaveSucess As Boolean

                ' temSave is passed on so that held and cancelled vouchers are saved as "Hold".
                blnsaveSucess = Await SaveToDatabase(temSave, False)

                ' Input and the cursor are restored here whatever the result; the inner Catch
                ' below does the same if the await throws.
                Me.Enabled = True
                frmExplorer.Cursor = Cursors.Default
                Me.Focus()
                Application.DoEvents()

                If blnsaveSucess = True Then
                    ' The pole display gets the invoice number and balance before clearControl
                    ' runs.
                    WriteToPoleDisplay("Inv# " & txtvchnoPrefix.Text & txtVchNo.Text, lblBalance.Text)
                    clearControl()
                    ' The item search window is rebound only when BlnrefreshItemSearchWindow is
                    ' set.
                    If BlnrefreshItemSearchWindow = True Then
                        BindSubwindow()
                    End If
                    ' LoadWindow is called with the current voucher type and ids and -1 for its
                    ' other ids, so the form opens ready for the next voucher.
                    LoadWindow(MVchType, False, -1, "", False, MVchTypeID, MParentVchTypeID, -1, False)
                    If txtVchNo.Enabled = True And txtVchNo.Visible = True Then
                        txtVchNo.Focus()
                    End If
                End If

                'invoice Printing Scheme
                If Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 0 Then
                    ' The value attached to the selected print scheme picks the output: 0 raises
                    ' whichever of rd or rv is visible (rd first), 1 opens the barcode form, 2
                    ' uses PD, and 3 uses Wp.
                    If rd.Visible = True Then
                        rd.Focus()
                        rd.BringToFront()
                    ElseIf rv.Visible = True Then
                        rv.Focus()
                        rv.BringToFront()
                    End If
                ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 1 Then
                    ' Scheme 1 acts only when immediate printing or preview is enabled. It docks a
                    ' barcode form in the MDI parent, passes the print combo's text as the printer
                    ' name, and passes the voucher tag and prefix plus numeric voucher number.
                    If mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True Then

                        Dim PrinterName As String = cmbPrintScheme1.Text
                        Dim frmObj As New frmBarCode
                        frmObj.MdiParent = frmMDIParent
                        DockChildForm(frmObj, "")
                        frmObj.Show()
                        frmObj.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), Me.txtvchnoPrefix.Text & Val(txtVchNo.Text), PrinterName)
                        frmObj.Focus()

                    End If
                ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 2 Then
                    ' With preview on, PD is brought forward; otherwise it is hidden. Scheme 3
                    ' does the same with Wp.
                    If mytrans.BLNSHOWPREVIEW = True Then
                        PD.Focus()
                        PD.BringToFront()
                    Else
                        PD.Hide()
                    End If

                ElseIf Val(cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)) = 3 Then
                    If mytrans.BLNSHOWPREVIEW = True Then
                        Wp.Focus()
                        Wp.BringToFront()
                    Else
                        Wp.Hide()
                    End If
                End If
                ' Success returns ""; a failed database save returns the prefix and number with no
                ' reason appended.
                If blnsaveSucess Then Return ""
                Return "Prefix : " & txtvchnoPrefix.Text & "; VchNo : " & txtVchNo.Text

            Catch ex As Exception
                ' The form may still be disabled when an exception is thrown, so input and the
                ' cursor are restored before the error is shown and returned.
                Me.Enabled = True
                frmExplorer.Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Information)
                Try
                    Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " " & ex.Message
                Catch exp As Exception
                    Return "Un identifiable error"
                End Try
            End Try

        Catch ex As Exception
            ' The error is shown to the user as well as returned with the voucher's prefix and
            ' number.
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Try
                Return "Prefix : " & txtvchnoPrefix.Text.ToString & "; VchNo : " & txtVchNo.Text.ToString & " " & ex.Message
            Catch exp As Exception
                Return "Un identifiable error"
            End Try
        End Try

    End Function
End Class
