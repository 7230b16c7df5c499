' Maps keyboard shortcuts on the repacking form to its button handlers, and cancels a voucher
' opened for editing. The key handler sends each key to a click handler or toggles a panel. Escape
' hides the first visible panel, checking search, then print settings, then hold. Cancelling needs
' edit mode, an enabled button, permission and a Yes answer. The voucher is then saved as
' cancelled, its ledger rows are deleted, and a fresh voucher loads.
Partial Public Class frmRepacking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The shortcuts shown on the buttons (Esc close, F5 save, Shift+F5 hold, F6 print, F7 cancel,
    ''' F8 refresh) and those of the other voucher windows (F3 search, F4 new window, F9 item search,
    ''' Ctrl+Shift+A accounts, PageUp/PageDown next/previous voucher). Escape first closes an open panel.
    ''' </summary>
    Private Async Sub frmRepacking_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Each Escape press hides at most one panel, and the close handler runs only when no
            ' panel is open.
            If e.KeyCode = Keys.Escape And Not e.Shift Then
                If panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtSearch.Focus()
                ElseIf panelPrintSettings.Visible = True Then
                    panelPrintSettings.Visible = False
                ElseIf panelHold.Visible = True Then
                    panelHold.Visible = False
                Else
                    btnClose_Click(sender, e)
                End If
            ElseIf e.KeyCode = Keys.F9 And Not e.Shift Then
                txtSearch.Focus()
            ElseIf e.KeyCode = Keys.F5 And Not e.Shift Then
                btnSave_Click(btnSave, e)
            ElseIf e.KeyCode = Keys.F5 And e.Shift Then
                btnHold_Click(btnHold, e)
            ElseIf e.KeyCode = Keys.F6 And Not e.Shift And Not panelsearch.Visible Then
                Await btnPrint_Click(sender, e)
            ElseIf e.KeyCode = Keys.F7 And Not e.Shift Then
                btnCancel_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And Not e.Shift And Not panelsearch.Visible Then
                btnRefresh_Click(sender, e)
            ElseIf e.KeyCode = Keys.F3 And Not e.Shift And Not panelsearch.Visible Then
                btnSearch_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And e.Shift Then
                LoadForm(MVchType, False, 0, False, MVchTypeID, 0, False, False, Nothing, False, Nothing, "")
            ElseIf e.KeyCode = Keys.A And e.Shift And e.Control Then
                panelAccounts.Visible = Not panelAccounts.Visible
                If panelAccounts.Visible Then panelAccounts.BringToFront() Else panelAccounts.SendToBack()
            ElseIf e.KeyCode = Keys.PageUp Then
                UPDOWNINVOICES(True)
            ElseIf e.KeyCode = Keys.PageDown Then
                UPDOWNINVOICES(False)
            End If
        Catch ex As Exception
            ' Errors from any shortcut, including the awaited print, end here instead of escaping
            ' the Async Sub.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the voucher open in edit mode: SaveToDatabase("Cancel") marks it cancelled, its
    ''' ledger rows are removed and a new voucher opens.
    ''' </summary>
    Private Async Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            ' Outside edit mode only a notice is shown and nothing is changed.
            If mblnEditMode Then
                If btnCancel.Enabled AndAlso CheckUserPermission(UserActivity.CancelEntry, MVchTypeID & "Key", False, "") Then
                    If MsgBox("Are you sure you want to cancel this Voucher", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        ' MSTRhold is set before the save call, so code that reads it during the
                        ' save sees "Cancel".
                        MSTRhold = "Cancel"
                        If Await SaveToDatabase("Cancel") Then
                            ' Ledger rows are deleted only after the save reports success, so a
                            ' failed save leaves them in place. Val turns a blank Tag into 0.
                            rs.Execute("Delete from tblvoucher where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & MVchTypeID)
                            NotifyIcon("Voucher Cancel", "Voucher cancelled", 5000)
                            ' The form is cleared before LoadWindow runs, so no rows of the
                            ' cancelled voucher carry into the new one.
                            clearControl()
                            LoadWindow(MVchType, False, -1, "", False, MVchTypeID, MParentVchTypeID, -1, False)
                        End If
                    End If
                End If
            Else
                NotifyIcon("Voucher Cancel", "Please open a voucher to Cancel", 5000)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

End Class
