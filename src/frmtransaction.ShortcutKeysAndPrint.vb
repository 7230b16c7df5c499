' Keyboard shortcuts, voucher cancellation and invoice printing for the transaction window. The
' KeyDown handler turns key combinations into calls to the window's own button handlers and panel
' toggles, so a shortcut and a click follow the same path. Cancelling saves the voucher in a
' "Cancel" hold state, then updates the database and reloads a fresh window. Printing picks one of
' several routes from the selected print scheme and writes a user-log entry afterwards. The shared
' print window is released when this form is disposed.
Imports BarcodeFree.Code128
Imports BarcodeFree
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Reporting.WinForms
Partial Public Class frmtransaction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every branch but Ctrl+0, Ctrl+Shift+A and PageUp/PageDown requires Shift to be up, except
    ''' Shift+F5 (hold) and Shift+F4 (new window), which require it down.
    ''' </summary>
    Private Async Sub frmtransaction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' Both the keypad 0 and the top-row 0 count, as long as Control is held.
            If (e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.D0) And e.Control Then
                btnOffer_Click(New Object, New System.EventArgs)
            ElseIf e.KeyCode = Keys.Escape And e.Shift = False Then
                ' Escape closes one panel per press, checked in this order. The form itself closes
                ' only when none of these panels is visible. Focus returns to the item search box
                ' so typing can carry on.
                If PanelSettings.Visible = True Then
                    PanelSettings.SendToBack()
                    PanelSettings.Visible = False
                    txtSearch.Focus()
                ElseIf panelsearch.Visible = True Then
                    panelsearch.Visible = False
                    txtSearch.Focus()
                ElseIf panelPrintSettings.Visible = True Then
                    panelPrintSettings.Visible = False
                    txtSearch.Focus()
                ElseIf panelHold.Visible = True Then
                    panelHold.Visible = False
                    txtSearch.Focus()
                ElseIf panelExtraCharges.Visible = True Then
                    panelExtraCharges.Visible = False
                    txtSearch.Focus()
                Else
                    Me.Close()
                End If
            ElseIf e.KeyCode = Keys.F2 And e.Shift = False Then
                Try
                    'Add Edit Row
                    If DGVItem.Rows.Count < 2 Then
                        MsgBox("Please Add Items", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    Dim C As DataGridViewCell = DGVItem.Rows(DGVItem.Rows.Count - 2).Cells("Qty")
                    DGVItem.CurrentCell = C
                    DGVItem.BeginEdit(True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                End Try
            ElseIf e.KeyCode = Keys.F11 And e.Shift = False Then
                ' For parent voucher type 1, F11 toggles the five cost and profit columns
                ' together. Profit is recalculated only when the columns become visible.
                If mytrans.MParentVchTypeID = 1 Then
                    ' The cursor is restored in the outer Catch as well, in case the column
                    ' toggling or CalcProfit throws.
                    Me.Cursor = Cursors.AppStarting
                    DGVItem.Columns("CostRate").Visible = Not DGVItem.Columns("CostRate").Visible
                    DGVItem.Columns("CostValue").Visible = Not DGVItem.Columns("CostValue").Visible
                    DGVItem.Columns("SalesValue").Visible = Not DGVItem.Columns("SalesValue").Visible
                    DGVItem.Columns("ProfitAmt").Visible = Not DGVItem.Columns("ProfitAmt").Visible
                    DGVItem.Columns("ProfitPer").Visible = Not DGVItem.Columns("ProfitPer").Visible
                    If DGVItem.Columns("ProfitPer").Visible = True Then CalcProfit()
                    Me.Cursor = Cursors.Default
                Else
                    ' When the rate box has focus, F11 does nothing. Otherwise it toggles the
                    ' profit panel for the item held in txtSearch.Tag at the typed rate, and
                    ' selects the third tab when showing it.
                    If Me.ActiveControl.Name <> txtrate.Name Then
                        If panelProfit.Visible = False Then
                            ShowItemProfit(Val(txtSearch.Tag), Val(txtrate.Text), 2)
                            tabRates.SelectedIndex = 2
                        Else
                            panelProfit.Visible = False
                        End If
                    End If
                End If
            ElseIf e.KeyCode = Keys.F12 And e.Shift = False Then
                ' Focus moves only to a party box that is both enabled and visible, since focusing
                ' a hidden or disabled control would not take.
                If txtpartySearch.Enabled = True And txtpartySearch.Visible = True Then
                    Me.txtpartySearch.Focus()
                End If
            ElseIf e.KeyCode = Keys.F9 And e.Shift = False Then
                Me.txtSearch.Focus()
            ElseIf e.KeyCode = Keys.F5 And e.Shift = False Then
                Me.btnSave.Focus()
                btnSave_Click(Me.btnSave, e)
            ElseIf e.KeyCode = Keys.F5 And e.Shift = True Then
                btnHold_Click(Me.btnSave, e)
            ElseIf e.KeyCode = Keys.F6 And e.Shift = False Then
                Await btnPrint_Click(sender, e)
            ElseIf e.KeyCode = Keys.F8 And e.Shift = False And panelsearch.Visible = False Then
                btnRefresh_Click(sender, e)
            ElseIf e.KeyCode = Keys.F7 And e.Shift = False And panelsearch.Visible = False Then
                btnCancel_Click(sender, e)
            ElseIf e.KeyCode = Keys.F3 And e.Shift = False And panelsearch.Visible = False Then
                btnSearch_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 And e.Shift Then
                Dim mvchName As String = mytrans.MVchType
                LoadForm(mvchName, False, 0, False, mytrans.MVchTypeID, 0, False, False, Nothing, False, Nothing, "")
            ElseIf (e.KeyCode = Keys.A And e.Shift And e.Control) Then

                If Not panelAccounts.Visible Then
                    panelAccounts.BringToFront()
                    panelAccounts.Visible = True
                Else
                    panelAccounts.SendToBack()
                    panelAccounts.Visible = False
                End If
            ElseIf e.KeyCode = Keys.PageUp Then
                ' PageUp passes True and PageDown passes False to the same invoice-stepping
                ' routine.
                UPDOWNINVOICES(True)
            ElseIf e.KeyCode = Keys.PageDown Then
                UPDOWNINVOICES(False)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)

        End Try
    End Sub
    Private Async Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Cancelling needs an opened voucher in edit mode, and the Cancel button must be enabled.
        ' Because F7 calls this handler directly, the Enabled check also governs the shortcut.
        If mytrans.BlnEditMode Then
            If btnCancel.Enabled = True Then
                If Not CheckUserPermission(UserActivity.CancelEntry, MVchTypeID & "Key", False, "") Then Exit Sub
                If MsgBox("Are you sure you want to cancel this Voucher", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Try
                        ' Order matters. The voucher is saved with Hold set to "Cancel" first, and
                        ' only once that save has gone through is the master row marked
                        ' cancelled. Its voucher rows are removed, any redeemed gift voucher is
                        ' released, and a fresh window is loaded.
                        Me.Hold = "Cancel"
                        ' A failed save stops here, so no database row is touched.
                        If Not Await SaveToDatabase(False) Then Exit Sub
                        rs.Execute("Update " & StrMastertableName & " set cancelled=1 where InvID=" & Val(txtVchNo.Tag))
                        rs.Execute("Delete from tblvoucher where refid=" & Val(txtVchNo.Tag) & " and vchtypeID=" & mytrans.MVchTypeID)
                        ' A gift voucher is released only when its number reads above zero.
                        If Val(txtGiftVoucherNo.Text) > 0 Then
                            rs.Execute("Update tblGiftVoucher Set STATUS='BILLCANCELLED',RedeemSalesID=0 where GiftVoucherNo=" & Val(txtGiftVoucherNo.Text) & " ")
                        End If
                        Me.LoadWindow(mytrans.MVchType, False, 0, "", False, mytrans.MVchTypeID, mytrans.MParentVchTypeID, -1, False)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                        ' On an error, the success balloon further down is skipped.
                        Exit Sub
                    End Try

                    If rs.RecordCount > 0 Then
                        NotifyasBaloon("Voucher Cancel", "Voucher cancelled")
                    End If
                End If
            End If
        Else
            NotifyasBaloon("Voucher Cancel", "Please open a voucher to Cancel")
        End If

    End Sub

    Private Async Function btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) As Task Handles btnPrint.Click
        ' A window with unsaved changes cannot be printed.
        If blnIsWindowDirty = True Then
            MsgBox("Please Save the window properly and save again", MsgBoxStyle.Critical)
            Exit Function
        End If
        If Not CheckUserPermission(UserActivity.Printinvoice, MVchTypeID & "Key", False, "") Then Exit Function

        If cmbPrintScheme1.SelectedIndex < 0 Then
            MsgBox("Print Schemes not loaded", MsgBoxStyle.Critical)
            Exit Function
        End If
        Try
            ' The string data of the selected scheme picks the route: 1 opens the barcode window,
            ' 2 the designed-layout print window, 3 the Windows bill print, and anything else the
            ' general Windows print.
            Select Case cmbPrintScheme1.ItemDataString(cmbPrintScheme1.SelectedIndex)
                Case 1
                    ' Routes 1 and 2 act only when printing immediately or previewing is switched
                    ' on. Otherwise they leave the Select without doing anything.
                    If mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True Then
                        Dim schemename As String = cmbPrintScheme1.Text
                        Dim b As New frmBarCode
                        b.MdiParent = frmMDIParent
                        DockChildForm(b, "")
                        b.Show()
                        b.loadwindow(mytrans.MVchTypeID, Val(txtVchNo.Tag), txtvchnoPrefix.Text & Val(txtVchNo.Text), schemename)
                        b.Focus()
                        Exit Select
                    End If
                Case 2
                    If mytrans.BLNPRINTIMMEDIATELY = True Or mytrans.BLNSHOWPREVIEW = True Then
                        ' The print details are filled before PD is set up with the scheme's
                        ' numeric ItemData, so PD has data when it shows.
                        FillPrintDetails(False, False, 1)
                        PD.SetformType(mytrans.MParentVchTypeID, Val(cmbPrintScheme1.ItemData(cmbPrintScheme1.SelectedIndex)), mytrans.MVchTypeID, cmbPrintScheme1.Text, True, False)
                        PD.Show()
                        PD.Focus()
                        ' The "print now" question is asked only when print confirmation is on.
                        ' Otherwise PD prints straight away.
                        If mytrans.BLNPRINTCONFIRMATION = True Then
                            If MsgBox("Do you want to print now", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                PD.btnprint_Click(sender, e)
                            End If
                        Else
                            PD.btnprint_Click(sender, e)
                        End If
                        ' Without preview the window is hidden after the print, whether or not it printed.
                        If mytrans.BLNSHOWPREVIEW = False Then
                            PD.Hide()
                        End If
                        Exit Select
                    End If
                Case 3
                    PrintBillWindows(sender, e, 1)
                Case Else
                    Await ShowWindowsPrint(False)
            End Select
            ' The log entry is written after whichever route ran, unless that route threw an
            ' exception.
            writeuserlog(UserActivity.Printinvoice, "PrintSales", " " & txtvchnoPrefix.Text.ToString & txtVchNo.Text.ToString & " has been printed", mytrans.MVchTypeID, mytrans.MParentVchTypeID, txtpartySearch.Text, Val(txtVchNo.Tag), "Sales")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' The designed-layout print window is hidden between prints and shown again by the next,
    ''' so it is released with this window.
    ''' </summary>
    Private Sub frmtransaction_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        PD.Dispose()
    End Sub
End Class
